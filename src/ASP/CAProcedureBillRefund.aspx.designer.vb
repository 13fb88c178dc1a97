Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class casualty_caprocedurebillrefund_aspx
        Inherits Global.Casualty_CAProcedureBillRefund
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Casualty/CAProcedureBillRefund.aspx"
            If (casualty_caprocedurebillrefund_aspx.__initialized = False) Then
                casualty_caprocedurebillrefund_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/Casualty/CAProcedureBillRefund.aspx"
                dependencies(1) = "~/Casualty/CAProcedureBillRefund.aspx.vb"
                casualty_caprocedurebillrefund_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                casualty_caprocedurebillrefund_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As ScriptManager
            __ctrl = New ScriptManager()
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divNormalMessage"">" & vbCrLf & "                Processing.. Please Wait...</div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim __ctrl As UpdateProgress
            __ctrl = New UpdateProgress()
            Me.divLoadMessage = __ctrl
            __ctrl.ProgressTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2)), ITemplate)
            __ctrl.ID = "divLoadMessage"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtType() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtType = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtType "
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtType"
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 5.6%; height: 16px; background-color: rgb(138, 138, 135);" & vbCrLf & "                        color: White; border: none;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.Value = "OP-Credit"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtBllType() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtBllType = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.Name = "txtType "
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtBllType"
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            __ctrl.Disabled = True
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 5.6%; height: 16px; background-color: rgb(138, 138, 135);" & vbCrLf & "                        color: White; border: none;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            __ctrl.Value = "OP-Credit"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblBillingSerial() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblBillingSerial = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblBillingSerial"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "HValue")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "background-color: rgb(249, 241, 200);")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtBill() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            Me.txtBill = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtBill"
            __ctrl.CssClass = "Mandatory"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 1%;" & vbCrLf & "                        width: 100px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnfinyear() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hdnfinyear = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnfinyear"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtBillDate() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            Me.txtBillDate = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtBillDate"
            __ctrl.CssClass = "Mandatory"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 0%;" & vbCrLf & "                        width: 70px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtSearch() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            Me.btSearch = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btSearch"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            __ctrl.Value = "Show"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 1%; width: 60px; top: 0px; left: 0px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblBillNo() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblBillNo = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblBillNo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "HighlightValue")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 0%;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblBillDate() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblBillDate = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblBillDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "HValue")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "background-color: rgb(249, 241, 200);")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtPatientno() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            Me.txtPatientno = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtPatientno"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 25%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("disabled", "")
            __ctrl.ReadOnly = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdptno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hdptno = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdptno"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidRPCSlno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidRPCSlno = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRPCSlno"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidRpcPatient() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidRpcPatient = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRpcPatient"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidCounteCode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidCounteCode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidCounteCode"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidRpcCance() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidRpcCance = __ctrl
            __ctrl.ID = "hidRpcCance"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlHidCrLmtPntNo() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.HidCrLmtPntNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "HidCrLmtPntNo"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtSalutat() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            Me.txtSalutat = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtSalutat"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 8%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("disabled", "")
            __ctrl.ReadOnly = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidSalutation() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidSalutation = __ctrl
            __ctrl.ID = "hidSalutation"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtpatientnam() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            Me.txtpatientnam = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtpatientnam"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 86%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("disabled", "")
            __ctrl.ReadOnly = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtDoctorname() As TextBox
            Dim __ctrl As TextBox
            __ctrl = New TextBox()
            Me.txtDoctorname = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtDoctorname"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 97%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("disabled", "")
            __ctrl.ReadOnly = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidDocode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidDocode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDocode"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlchkPatientPayable() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox
            __ctrl = New HtmlInputCheckBox()
            Me.chkPatientPayable = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkPatientPayable"
            __ctrl.Name = "chkPatientPayable"
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblPatient() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblPatient = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("for", "chkPatientPayable")
            __ctrl.ID = "lblPatient"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    Refund Patient Payable Only"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlPatientDataDiv() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.PatientDataDiv = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "PatientDataDiv"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            Dim patientNoBox As TextBox
            Dim patientNameBox As TextBox
            Dim doctorNameBox As TextBox
            Dim doctorCodeHidden As HtmlInputHidden
            Dim patientPayableCheck As HtmlInputCheckBox
            Dim patientLabel As HtmlGenericControl
            Dim patientNoHidden As HtmlInputHidden
            Dim rpcSlnoHidden As HtmlInputHidden
            Dim rpcPatientHidden As HtmlInputHidden
            Dim counterCodeHidden As HtmlInputHidden
            Dim rpcCancelHidden As HtmlInputHidden
            Dim creditLimitPatientHidden As HtmlInputHidden
            Dim salutationBox As TextBox
            Dim salutationHidden As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 290, True))
            patientNoBox = Me.__BuildControltxtPatientno()
            __parser.AddParsedSubObject(patientNoBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            patientNoHidden = Me.__BuildControlhdptno()
            __parser.AddParsedSubObject(patientNoHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            rpcSlnoHidden = Me.__BuildControlhidRPCSlno()
            __parser.AddParsedSubObject(rpcSlnoHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            rpcPatientHidden = Me.__BuildControlhidRpcPatient()
            __parser.AddParsedSubObject(rpcPatientHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            counterCodeHidden = Me.__BuildControlhidCounteCode()
            __parser.AddParsedSubObject(counterCodeHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            rpcCancelHidden = Me.__BuildControlhidRpcCance()
            __parser.AddParsedSubObject(rpcCancelHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                 "))
            creditLimitPatientHidden = Me.__BuildControlHidCrLmtPntNo()
            __parser.AddParsedSubObject(creditLimitPatientHidden)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(290, 312, True))
            salutationBox = Me.__BuildControltxtSalutat()
            __parser.AddParsedSubObject(salutationBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            salutationHidden = Me.__BuildControlhidSalutation()
            __parser.AddParsedSubObject(salutationHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            patientNameBox = Me.__BuildControltxtpatientnam()
            __parser.AddParsedSubObject(patientNameBox)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(602, 273, True))
            doctorNameBox = Me.__BuildControltxtDoctorname()
            __parser.AddParsedSubObject(doctorNameBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            doctorCodeHidden = Me.__BuildControlhidDocode()
            __parser.AddParsedSubObject(doctorCodeHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            patientPayableCheck = Me.__BuildControlchkPatientPayable()
            __parser.AddParsedSubObject(patientPayableCheck)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            patientLabel = Me.__BuildControllblPatient()
            __parser.AddParsedSubObject(patientLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblPatientPayable() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblPatientPayable = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblPatientPayable"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        0.00" & vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidlblPatientPayable() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidlblPatientPayable = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidlblPatientPayable"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblNetAmt() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblNetAmt = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblNetAmt"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BGValue")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        0.00"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblCreditAmt() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblCreditAmt = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblCreditAmt"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BGValue")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        0.00"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidlblCreditAmount() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidlblCreditAmount = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidlblCreditAmount"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidCreditAmount() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidCreditAmount = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidCreditAmount"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlCreditLimtMsg() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.CreditLimtMsg = __ctrl
            __ctrl.ID = "CreditLimtMsg"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; float: right; width: auto;" & vbCrLf & "                        color: red; border: 1px solid black; margin-right: 10px; margin-top: 5px; padding: 3px;")
            Dim creditAmountHidden As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            creditAmountHidden = Me.__BuildControlhidCreditAmount()
            __parser.AddParsedSubObject(creditAmountHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlDiv1() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.Div1 = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "Div1"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: auto; float: right; margin-top: 9%;")
            Dim creditLimitMessage As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                  " & vbCrLf & "                    "))
            creditLimitMessage = Me.__BuildControlCreditLimtMsg()
            __parser.AddParsedSubObject(creditLimitMessage)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblGross() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblGross = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblGross"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00" & vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidlblGross() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidlblGross = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidlblGross"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblDiscount() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblDiscount = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblDiscount"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00" & vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidlblDiscount() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidlblDiscount = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidlblDiscount"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblNet() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblNet = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblNet"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00" & vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidlblNet() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidlblNet = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidlblNet"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblNonInsured() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblNonInsured = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblNonInsured"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00" & vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblCoPayment() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblCoPayment = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblCoPayment"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00" & vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidlblCopayment() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidlblCopayment = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidlblCopayment"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblDuduct() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblDuduct = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblDuduct"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00" & vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidlblDeduct() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidlblDeduct = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidlblDeduct"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblRefundable() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblRefundable = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblRefundable"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00" & vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblCreditAmount() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblCreditAmount = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblCreditAmount"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BBValue")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0.00" & vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnbeforecr() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hdnbeforecr = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnbeforecr"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control4(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(875, 1810, True))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control10() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(1, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control10
            Return __ctrl
        End Function

        Public Sub __DataBind__control10(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control9() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            __ctrl.ID = "lblSlno"
            Dim serialLiteral As DataBoundLiteralControl = Me.__BuildControl__control10()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(serialLiteral)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control11() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRPCSlno"
            __ctrl.Name = "hidRPCSlno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control11
            Return __ctrl
        End Function

        Public Sub __DataBinding__control11(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("RPC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control12() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRPCcnt"
            __ctrl.Name = "hidRPCcnt"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control12
            Return __ctrl
        End Function

        Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("RPC_CNT"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 1%;")
            Dim serialLabel As HtmlGenericControl
            Dim rpcSlnoHidden As HtmlInputHidden
            Dim rpcCountHidden As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            serialLabel = Me.__BuildControl__control9()
            __parser.AddParsedSubObject(serialLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            rpcSlnoHidden = Me.__BuildControl__control11()
            __parser.AddParsedSubObject(rpcSlnoHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            rpcCountHidden = Me.__BuildControl__control12()
            __parser.AddParsedSubObject(rpcCountHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control15() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(1, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control15
            Return __ctrl
        End Function

        Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("PDC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control14() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            __ctrl.ID = "lblProcedure"
            Dim procedureLiteral As DataBoundLiteralControl = Me.__BuildControl__control15()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(procedureLiteral)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidPdCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control16
            Return __ctrl
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("PD_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidScheme"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return __ctrl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("RPC_SCHEME"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control13() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 10%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "fixedtable")
            Dim procedureLabel As HtmlGenericControl
            Dim procedureCodeHidden As HtmlInputHidden
            Dim schemeHidden As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            procedureLabel = Me.__BuildControl__control14()
            __parser.AddParsedSubObject(procedureLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            procedureCodeHidden = Me.__BuildControl__control16()
            __parser.AddParsedSubObject(procedureCodeHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            schemeHidden = Me.__BuildControl__control17()
            __parser.AddParsedSubObject(schemeHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control20() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(1, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control20
            Return __ctrl
        End Function

        Public Sub __DataBind__control20(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("DOC_NAME"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control19() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            __ctrl.ID = "lblDocName"
            Dim doctorLiteral As DataBoundLiteralControl = Me.__BuildControl__control20()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(doctorLiteral)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDocode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control21
            Return __ctrl
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("DO_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control18() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 5%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "fixedtable")
            Dim doctorLabel As HtmlGenericControl
            Dim doctorCodeHidden As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            doctorLabel = Me.__BuildControl__control19()
            __parser.AddParsedSubObject(doctorLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            doctorCodeHidden = Me.__BuildControl__control21()
            __parser.AddParsedSubObject(doctorCodeHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control23() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtAmount"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 60px;text-align:right;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "RefundAmount Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numericOnly(event);")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return __ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("RefundAmount"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control22() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 2%;")
            Dim amountBox As HtmlInputText
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            amountBox = Me.__BuildControl__control23()
            __parser.AddParsedSubObject(amountBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(1, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                         ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control26
            Return __ctrl
        End Function

        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("RPN_DISPER"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control25() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            __ctrl.ID = "lblDiscPer"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "DiscPercentage")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "text-align:right")
            Dim discountPercentLiteral As DataBoundLiteralControl = Me.__BuildControl__control26()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(discountPercentLiteral)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidNetAmount"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "hideNet")
            __ctrl.Name = "hidNetAmount"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return __ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("RPN_NETAMT"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidGrossAmount"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "hideGross")
            __ctrl.Name = "hidGrossAmount"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control28
            Return __ctrl
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("RPN_GROAMT"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRpnDeduct"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "hidDeduct")
            __ctrl.Name = "hidRpnDeduct"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return __ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("RPN_DEDUCT"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRpcCoPayment"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "hidCopayment")
            __ctrl.Name = "hidRpcCoPayment"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control30
            Return __ctrl
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("RPN_COPAYMENT"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control31() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidrpn_refund"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "hidrpnRefund")
            __ctrl.Name = "hidrpn_refund"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control31
            Return __ctrl
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("rpn_refund"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control24() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 2%;")
            Dim discountPercentLabel As HtmlGenericControl
            Dim netAmountHidden As HtmlInputHidden
            Dim grossAmountHidden As HtmlInputHidden
            Dim deductHidden As HtmlInputHidden
            Dim coPaymentHidden As HtmlInputHidden
            Dim refundHidden As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                        "))
            discountPercentLabel = Me.__BuildControl__control25()
            __parser.AddParsedSubObject(discountPercentLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                    "))
            netAmountHidden = Me.__BuildControl__control27()
            __parser.AddParsedSubObject(netAmountHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            grossAmountHidden = Me.__BuildControl__control28()
            __parser.AddParsedSubObject(grossAmountHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            deductHidden = Me.__BuildControl__control29()
            __parser.AddParsedSubObject(deductHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            coPaymentHidden = Me.__BuildControl__control30()
            __parser.AddParsedSubObject(coPaymentHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         "))
            refundHidden = Me.__BuildControl__control31()
            __parser.AddParsedSubObject(refundHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control34() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                        ")
            __ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control34
            Return __ctrl
        End Function

        Public Sub __DataBind__control34(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("Discount"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control33() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            __ctrl.ID = "lblDisamount"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Disamount")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "text-align:right")
            Dim discountLiteral As DataBoundLiteralControl = Me.__BuildControl__control34()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(discountLiteral)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "clsDiscount")
            __ctrl.ID = "hidlblDiscount"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control32() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 2%;")
            Dim discountLabel As HtmlGenericControl
            Dim discountHidden As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                    "))
            discountLabel = Me.__BuildControl__control33()
            __parser.AddParsedSubObject(discountLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            discountHidden = Me.__BuildControl__control35()
            __parser.AddParsedSubObject(discountHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control38() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(1, 1)
            __ctrl.SetStaticString(0, vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control38
            Return __ctrl
        End Function

        Public Sub __DataBind__control38(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("NetAmount"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control37() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            __ctrl.ID = "lblNetAmout"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Netamout")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "text-align:right")
            Dim netAmountLiteral As DataBoundLiteralControl = Me.__BuildControl__control38()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(netAmountLiteral)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control39() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "clsNetamount")
            __ctrl.ID = "hidlblNetamount"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control36() As HtmlTableCell
            Dim __ctrl As HtmlTableCell
            __ctrl = New HtmlTableCell("td")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 2%;")
            Dim netAmountLabel As HtmlGenericControl
            Dim netAmountHidden As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            netAmountLabel = Me.__BuildControl__control37()
            __parser.AddParsedSubObject(netAmountLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            netAmountHidden = Me.__BuildControl__control39()
            __parser.AddParsedSubObject(netAmountHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control7(ByVal __ctrl As HtmlTableCellCollection)
            Dim serialCell As HtmlTableCell = Me.__BuildControl__control8()
            __ctrl.Add(serialCell)
            Dim procedureCell As HtmlTableCell = Me.__BuildControl__control13()
            __ctrl.Add(procedureCell)
            Dim doctorCell As HtmlTableCell = Me.__BuildControl__control18()
            __ctrl.Add(doctorCell)
            Dim amountCell As HtmlTableCell = Me.__BuildControl__control22()
            __ctrl.Add(amountCell)
            Dim discountPercentCell As HtmlTableCell = Me.__BuildControl__control24()
            __ctrl.Add(discountPercentCell)
            Dim discountCell As HtmlTableCell = Me.__BuildControl__control32()
            __ctrl.Add(discountCell)
            Dim netAmountCell As HtmlTableCell = Me.__BuildControl__control36()
            __ctrl.Add(netAmountCell)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As HtmlTableRow
            Dim __ctrl As HtmlTableRow
            __ctrl = New HtmlTableRow()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "rwSeleceted"
            Me.__BuildControl__control7(__ctrl.Cells)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control5(ByVal __ctrl As Control)
            Dim selectedRow As HtmlTableRow
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            selectedRow = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(selectedRow)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlRptProcedReq() As Repeater
            Dim __ctrl As Repeater
            __ctrl = New Repeater()
            Me.RptProcedReq = __ctrl
            __ctrl.HeaderTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4)), ITemplate)
            __ctrl.ItemTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control5)), ITemplate)
            __ctrl.ID = "RptProcedReq"
            __ctrl.Visible = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlBillingGridDiv() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            Me.BillingGridDiv = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "BillingGridDiv"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder")
            Dim procedureRepeater As Repeater
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            procedureRepeater = Me.__BuildControlRptProcedReq()
            __parser.AddParsedSubObject(procedureRepeater)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnGetbillNo() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            Me.btnGetbillNo = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "btnGetbillNo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.Value = "getBillNo"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnadvsav() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            Me.btnadvsav = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "btnadvsav"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.Value = "button"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnDelete() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnDelete = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnDelete"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = " Cancel "
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtSave() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btSave = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btSave"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = " Save "
            __ctrl.ToolTip = "Save [Alt+S]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "width: 100px;")
            __ctrl.UseSubmitBehavior = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnPrint() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnPrint = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnPrint"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = " Print "
            __ctrl.ToolTip = "Print [Alt+P]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; display: none")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlCloseButton() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.CloseButton = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "CloseButton"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = " Close "
            __ctrl.ToolTip = "Close"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "margin-right: 40px; width: 100px")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnCancel() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            Me.btnCancel = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "btnCancel"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.Value = "button"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnView() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            Me.btnView = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "btnView"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.Value = "Show"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhiRefundSlno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hiRefundSlno = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hiRefundSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidRfcCancel() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidRfcCancel = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRfcCancel"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidPrintBill() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidPrintBill = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidPrintBill"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim refundTypeBox As HtmlInputText
            Dim patientDiv As HtmlGenericControl
            Dim patientPayableLabel As HtmlGenericControl
            Dim patientPayableHidden As HtmlInputHidden
            Dim netAmountLabel As HtmlGenericControl
            Dim creditAmtLabel As HtmlGenericControl
            Dim creditAmountHidden As HtmlInputHidden
            Dim creditDiv As HtmlGenericControl
            Dim grossLabel As HtmlGenericControl
            Dim grossHidden As HtmlInputHidden
            Dim discountLabel As HtmlGenericControl
            Dim billTypeBox As HtmlInputText
            Dim discountHidden As HtmlInputHidden
            Dim netLabel As HtmlGenericControl
            Dim netHidden As HtmlInputHidden
            Dim nonInsuredLabel As HtmlGenericControl
            Dim coPaymentLabel As HtmlGenericControl
            Dim coPaymentHidden As HtmlInputHidden
            Dim deductLabel As HtmlGenericControl
            Dim deductHidden As HtmlInputHidden
            Dim refundableLabel As HtmlGenericControl
            Dim creditAmountLabel As HtmlGenericControl
            Dim billingSerialLabel As HtmlGenericControl
            Dim beforeCreditHidden As HtmlInputHidden
            Dim billingGridDivControl As HtmlGenericControl
            Dim getBillNoButton As HtmlInputButton
            Dim advanceSaveButton As HtmlInputButton
            Dim deleteButton As Button
            Dim saveButton As Button
            Dim printButton As Button
            Dim closeButtonControl As Button
            Dim cancelButton As HtmlInputButton
            Dim viewButton As HtmlInputButton
            Dim billBox As TextBox
            Dim refundSlnoHidden As HtmlInputHidden
            Dim rfcCancelHidden As HtmlInputHidden
            Dim printBillHidden As HtmlInputHidden
            Dim finYearHidden As HtmlInputHidden
            Dim billDateBox As TextBox
            Dim searchButton As HtmlInputButton
            Dim billNoLabel As HtmlGenericControl
            Dim billDateLabel As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""TopBillInfoDiv"" class=""LGShadow LGBorder"">" & vbCrLf & "                    Refund Type :" & vbCrLf & "                    "))
            refundTypeBox = Me.__BuildControltxtType()
            __parser.AddParsedSubObject(refundTypeBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Bill Type :" & vbCrLf & "                    "))
            billTypeBox = Me.__BuildControltxtBllType()
            __parser.AddParsedSubObject(billTypeBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Billing Serial" & vbCrLf & "                    "))
            billingSerialLabel = Me.__BuildControllblBillingSerial()
            __parser.AddParsedSubObject(billingSerialLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Bill #"))
            billBox = Me.__BuildControltxtBill()
            __parser.AddParsedSubObject(billBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            finYearHidden = Me.__BuildControlhdnfinyear()
            __parser.AddParsedSubObject(finYearHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Date :" & vbCrLf & "                    "))
            billDateBox = Me.__BuildControltxtBillDate()
            __parser.AddParsedSubObject(billDateBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            searchButton = Me.__BuildControlbtSearch()
            __parser.AddParsedSubObject(searchButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Refund#" & vbCrLf & "                    "))
            billNoLabel = Me.__BuildControllblBillNo()
            __parser.AddParsedSubObject(billNoLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Refund Date :" & vbCrLf & "                    "))
            billDateLabel = Me.__BuildControllblBillDate()
            __parser.AddParsedSubObject(billDateLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <!-- Patient Informations !--->" & vbCrLf & "                "))
            patientDiv = Me.__BuildControlPatientDataDiv()
            __parser.AddParsedSubObject(patientDiv)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""BillTotalDiv"" class=""LGShadow LGBorder"" style=""text-align: right"">" & vbCrLf & "                    <label>" & vbCrLf & "                        Total Refund Amount</label><br />" & vbCrLf & "                    "))
            patientPayableLabel = Me.__BuildControllblPatientPayable()
            __parser.AddParsedSubObject(patientPayableLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            patientPayableHidden = Me.__BuildControlhidlblPatientPayable()
            __parser.AddParsedSubObject(patientPayableHidden)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2685, 289, True))
            netAmountLabel = Me.__BuildControllblNetAmt()
            __parser.AddParsedSubObject(netAmountLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td>" & vbCrLf & "                                    Credit Amount" & vbCrLf & "                                    "))
            creditAmtLabel = Me.__BuildControllblCreditAmt()
            __parser.AddParsedSubObject(creditAmtLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            creditAmountHidden = Me.__BuildControlhidlblCreditAmount()
            __parser.AddParsedSubObject(creditAmountHidden)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2974, 312, True))
            creditDiv = Me.__BuildControlDiv1()
            __parser.AddParsedSubObject(creditDiv)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3286, 1413, True))
            grossLabel = Me.__BuildControllblGross()
            __parser.AddParsedSubObject(grossLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            grossHidden = Me.__BuildControlhidlblGross()
            __parser.AddParsedSubObject(grossHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            discountLabel = Me.__BuildControllblDiscount()
            __parser.AddParsedSubObject(discountLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            discountHidden = Me.__BuildControlhidlblDiscount()
            __parser.AddParsedSubObject(discountHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            netLabel = Me.__BuildControllblNet()
            __parser.AddParsedSubObject(netLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            netHidden = Me.__BuildControlhidlblNet()
            __parser.AddParsedSubObject(netHidden)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4699, 290, False))
            nonInsuredLabel = Me.__BuildControllblNonInsured()
            __parser.AddParsedSubObject(nonInsuredLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            coPaymentLabel = Me.__BuildControllblCoPayment()
            __parser.AddParsedSubObject(coPaymentLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            coPaymentHidden = Me.__BuildControlhidlblCopayment()
            __parser.AddParsedSubObject(coPaymentHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            deductLabel = Me.__BuildControllblDuduct()
            __parser.AddParsedSubObject(deductLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            deductHidden = Me.__BuildControlhidlblDeduct()
            __parser.AddParsedSubObject(deductHidden)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4989, 289, True))
            refundableLabel = Me.__BuildControllblRefundable()
            __parser.AddParsedSubObject(refundableLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
            creditAmountLabel = Me.__BuildControllblCreditAmount()
            __parser.AddParsedSubObject(creditAmountLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            beforeCreditHidden = Me.__BuildControlhdnbeforecr()
            __parser.AddParsedSubObject(beforeCreditHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </div>" & vbCrLf & "                <!-- Billing Grid Information !--->" & vbCrLf & "                "))
            billingGridDivControl = Me.__BuildControlBillingGridDiv()
            __parser.AddParsedSubObject(billingGridDivControl)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5278, 545, True))
            getBillNoButton = Me.__BuildControlbtnGetbillNo()
            __parser.AddParsedSubObject(getBillNoButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            advanceSaveButton = Me.__BuildControlbtnadvsav()
            __parser.AddParsedSubObject(advanceSaveButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            deleteButton = Me.__BuildControlbtnDelete()
            __parser.AddParsedSubObject(deleteButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            saveButton = Me.__BuildControlbtSave()
            __parser.AddParsedSubObject(saveButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            printButton = Me.__BuildControlbtnPrint()
            __parser.AddParsedSubObject(printButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            closeButtonControl = Me.__BuildControlCloseButton()
            __parser.AddParsedSubObject(closeButtonControl)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            cancelButton = Me.__BuildControlbtnCancel()
            __parser.AddParsedSubObject(cancelButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                "))
            viewButton = Me.__BuildControlbtnView()
            __parser.AddParsedSubObject(viewButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            refundSlnoHidden = Me.__BuildControlhiRefundSlno()
            __parser.AddParsedSubObject(refundSlnoHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            rfcCancelHidden = Me.__BuildControlhidRfcCancel()
            __parser.AddParsedSubObject(rfcCancelHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            printBillHidden = Me.__BuildControlhidPrintBill()
            __parser.AddParsedSubObject(printBillHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control41() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btSearch"
            __ctrl.EventName = "ServerClick"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control42() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btSave"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control43() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btnDelete"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control44() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btnPrint"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control45() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btnView"
            __ctrl.EventName = "ServerClick"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control46() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btnGetbillNo"
            __ctrl.EventName = "ServerClick"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control40(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim searchTrigger As AsyncPostBackTrigger = Me.__BuildControl__control41()
            __ctrl.Add(searchTrigger)
            Dim saveTrigger As AsyncPostBackTrigger = Me.__BuildControl__control42()
            __ctrl.Add(saveTrigger)
            Dim deleteTrigger As AsyncPostBackTrigger = Me.__BuildControl__control43()
            __ctrl.Add(deleteTrigger)
            Dim printTrigger As AsyncPostBackTrigger = Me.__BuildControl__control44()
            __ctrl.Add(printTrigger)
            Dim viewTrigger As AsyncPostBackTrigger = Me.__BuildControl__control45()
            __ctrl.Add(viewTrigger)
            Dim getBillNoTrigger As AsyncPostBackTrigger = Me.__BuildControl__control46()
            __ctrl.Add(getBillNoTrigger)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel
            __ctrl = New UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            __ctrl.ContentTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3)), ITemplate)
            __ctrl.ID = "UpdatePanel1"
            Me.__BuildControl__control40(__ctrl.Triggers)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControllblSB() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("label")
            Me.lblSB = __ctrl
            __ctrl.ID = "lblSB"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 10px")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         Search Bill" & vbCrLf & "                                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidRefundSlno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidRefundSlno = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRefundSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtRefundNo() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtRefundNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtRefundNo"
            __ctrl.Name = "txtRefundNo"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtDate() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtDate = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtDate"
            __ctrl.Name = "txtDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtPatNo() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtPatNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtPatNo"
            __ctrl.Name = "txtPatNo"
            __ctrl.MaxLength = 10
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtPatName() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtPatName = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtPatName"
            __ctrl.Name = "txtPatName"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtBillSearial() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            Me.txtBillSearial = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txtBillSearial"
            __ctrl.Name = "txtBillSearial"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidBillSerial() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidBillSerial = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidBillSerial"
            __ctrl.Name = "hidBillSerial"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnShow() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnShow = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnShow"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = " Show"
            __ctrl.ToolTip = "Show"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnLoad() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            Me.btnLoad = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnLoad"
            __ctrl.CssClass = "NewButton"
            __ctrl.Text = " Load"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "display: none")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidBillSlno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidBillSlno = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidBillSlno"
            __ctrl.Name = "hidBillSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidRPNO() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidRPNO = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRPNO"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidRPSLNO() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            Me.hidRPSLNO = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRPSLNO"
            __ctrl.Value = ""
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control48(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5823, 2015, True))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control50() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                <tr>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        ")
            __ctrl.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control50
            Return __ctrl
        End Function

        Public Sub __DataBind__control50(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control51() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblDOCNAME"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control51
            Return __ctrl
        End Function

        Public Sub __DataBinding__control51(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(container.DataItem("BLC_ALIAS"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control52() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hiRfcSlno"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "RefundSlno")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control52
            Return __ctrl
        End Function

        Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("RFC_slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control53() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtPriority"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control53
            Return __ctrl
        End Function

        Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(container.DataItem("RF_NO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control54() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblRFdate"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control54
            Return __ctrl
        End Function

        Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Format(container.DataItem("RFD_DATE"), "dd/MM/yyyy"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control55() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblType"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control55
            Return __ctrl
        End Function

        Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(IIf(container.DataItem("RFC_CACR") = "O", "Op-Credit", IIf(container.DataItem("RFC_CACR") = "C", "Cash", IIf(container.DataItem("RFC_CACR") = "M", "Complimentary", IIf(container.DataItem("RFC_CACR") = "R", "Credit", "")))), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control56() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblPtno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control56
            Return __ctrl
        End Function

        Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(container.DataItem("PT_NO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control57() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblPtcName"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control57
            Return __ctrl
        End Function

        Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(container.DataItem("ptc_name"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control58() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblNet"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control58
            Return __ctrl
        End Function

        Public Sub __DataBinding__control58(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(container.DataItem("RFN_NETAMT"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control59() As Label
            Dim __ctrl As Label
            __ctrl = New Label()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "lblUser"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control59
            Return __ctrl
        End Function

        Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(container.DataItem("usc_name"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control60() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox
            __ctrl = New HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkCancel"
            __ctrl.Disabled = True
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control60
            Return __ctrl
        End Function

        Public Sub __DataBinding__control60(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Checked = CBool(IIf(container.DataItem("RFC_CANCEL") = "C", True, False))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control61() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hidCancel"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "RFCCancel")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control61
            Return __ctrl
        End Function

        Public Sub __DataBinding__control61(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("RFC_CANCEL"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control49(ByVal __ctrl As Control)
            Dim rowStartLiteral As DataBoundLiteralControl = Me.__BuildControl__control50()
            Dim userLabel As Label
            Dim cancelCheck As HtmlInputCheckBox
            Dim cancelHidden As HtmlInputHidden
            Dim aliasLabel As Label
            Dim rfcSlnoHidden As HtmlInputHidden
            Dim refundNoLabel As Label
            Dim refundDateLabel As Label
            Dim typeLabel As Label
            Dim patientNoLabel As Label
            Dim patientNameLabel As Label
            Dim netLabel As Label
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(rowStartLiteral)
            aliasLabel = Me.__BuildControl__control51()
            __parser.AddParsedSubObject(aliasLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            rfcSlnoHidden = Me.__BuildControl__control52()
            __parser.AddParsedSubObject(rfcSlnoHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            refundNoLabel = Me.__BuildControl__control53()
            __parser.AddParsedSubObject(refundNoLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            refundDateLabel = Me.__BuildControl__control54()
            __parser.AddParsedSubObject(refundDateLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            typeLabel = Me.__BuildControl__control55()
            __parser.AddParsedSubObject(typeLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            patientNoLabel = Me.__BuildControl__control56()
            __parser.AddParsedSubObject(patientNoLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            patientNameLabel = Me.__BuildControl__control57()
            __parser.AddParsedSubObject(patientNameLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td align=""right"">" & vbCrLf & "                                        "))
            netLabel = Me.__BuildControl__control58()
            __parser.AddParsedSubObject(netLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            userLabel = Me.__BuildControl__control59()
            __parser.AddParsedSubObject(userLabel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            cancelCheck = Me.__BuildControl__control60()
            __parser.AddParsedSubObject(cancelCheck)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            cancelHidden = Me.__BuildControl__control61()
            __parser.AddParsedSubObject(cancelHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control62(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </tbody> </table>"))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlrptBills() As Repeater
            Dim __ctrl As Repeater
            __ctrl = New Repeater()
            Me.rptBills = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.HeaderTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control48)), ITemplate)
            __ctrl.ItemTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control49)), ITemplate)
            __ctrl.FooterTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control62)), ITemplate)
            __ctrl.ID = "rptBills"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control47(ByVal __ctrl As Control)
            Dim showButton As Button
            Dim loadButton As Button
            Dim billSlnoHidden As HtmlInputHidden
            Dim rpNoHidden As HtmlInputHidden
            Dim rpSlnoHidden As HtmlInputHidden
            Dim billsRepeater As Repeater
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <table style=""float: left; width: 10%; margin-top: 10px;"">" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td style='font-weight: bold'>" & vbCrLf & "                                "))
            showButton = Me.__BuildControlbtnShow()
            __parser.AddParsedSubObject(showButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            loadButton = Me.__BuildControlbtnLoad()
            __parser.AddParsedSubObject(loadButton)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            billSlnoHidden = Me.__BuildControlhidBillSlno()
            __parser.AddParsedSubObject(billSlnoHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                    "))
            rpNoHidden = Me.__BuildControlhidRPNO()
            __parser.AddParsedSubObject(rpNoHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            rpSlnoHidden = Me.__BuildControlhidRPSLNO()
            __parser.AddParsedSubObject(rpSlnoHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div id=""divRepeater"" style=""max-height: 350px; overflow: auto; padding: 0px; width: 100%;"">" & vbCrLf & "                        "))
            billsRepeater = Me.__BuildControlrptBills()
            __parser.AddParsedSubObject(billsRepeater)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control64() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btSearch"
            __ctrl.EventName = "ServerClick"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control63(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim searchTrigger As AsyncPostBackTrigger = Me.__BuildControl__control64()
            __ctrl.Add(searchTrigger)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatepanel2() As UpdatePanel
            Dim __ctrl As UpdatePanel
            __ctrl = New UpdatePanel()
            Me.Updatepanel2 = __ctrl
            __ctrl.ContentTemplate = CType(New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control47)), ITemplate)
            __ctrl.ID = "Updatepanel2"
            Me.__BuildControl__control63(__ctrl.Triggers)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm
            __ctrl = New HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim scriptManagerControl As ScriptManager
            Dim billSerialBox As HtmlInputText
            Dim billSerialHidden As HtmlInputHidden
            Dim searchPanel As UpdatePanel
            Dim loadMessage As UpdateProgress
            Dim mainPanel As UpdatePanel
            Dim searchBillLabel As HtmlGenericControl
            Dim refundSlnoHidden As HtmlInputHidden
            Dim refundNoBox As HtmlInputText
            Dim dateBox As HtmlInputText
            Dim patientNoBox As HtmlInputText
            Dim patientNameBox As HtmlInputText
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            scriptManagerControl = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(scriptManagerControl)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            loadMessage = Me.__BuildControldivLoadMessage()
            __parser.AddParsedSubObject(loadMessage)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7838, 756, True))
            mainPanel = Me.__BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(mainPanel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divBillSearh"" style=""position: absolute; display: none"">" & vbCrLf & "            <div id=""divTitle"" class=""SearchTitle"">" & vbCrLf & "               " & vbCrLf & "                "))
            searchBillLabel = Me.__BuildControllblSB()
            __parser.AddParsedSubObject(searchBillLabel)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8594, 379, True))
            refundSlnoHidden = Me.__BuildControlhidRefundSlno()
            __parser.AddParsedSubObject(refundSlnoHidden)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8973, 417, True))
            refundNoBox = Me.__BuildControltxtRefundNo()
            __parser.AddParsedSubObject(refundNoBox)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9390, 288, True))
            dateBox = Me.__BuildControltxtDate()
            __parser.AddParsedSubObject(dateBox)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9678, 312, True))
            patientNoBox = Me.__BuildControltxtPatNo()
            __parser.AddParsedSubObject(patientNoBox)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9990, 383, True))
            patientNameBox = Me.__BuildControltxtPatName()
            __parser.AddParsedSubObject(patientNameBox)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10373, 298, True))
            billSerialBox = Me.__BuildControltxtBillSearial()
            __parser.AddParsedSubObject(billSerialBox)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            billSerialHidden = Me.__BuildControlhidBillSerial()
            __parser.AddParsedSubObject(billSerialHidden)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                    " & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "            "))
            searchPanel = Me.__BuildControlUpdatepanel2()
            __parser.AddParsedSubObject(searchPanel)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10671, 278, True))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As casualty_caprocedurebillrefund_aspx)
            Me.InitializeCulture()
            Dim formControl As HtmlForm = Me.__BuildControlform1()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(formControl)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 10949, 7623, True)
            __w.Write(DateTime.Now.ToString("dd/MM/yyyy"))
            Me.WriteUTF8ResourceString(__w, 18572, 24273, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf & vbCrLf & vbCrLf & vbCrLf)
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(casualty_caprocedurebillrefund_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(casualty_caprocedurebillrefund_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return 370229003
        End Function

        <DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
