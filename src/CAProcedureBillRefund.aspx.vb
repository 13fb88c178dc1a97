' Runs a counter screen that records refunds against procedure bills that were already issued, and
' lets staff view or cancel those refunds. To create a refund, the user searches a bill by number
' and date. LoadBillDetails fills the patient fields and the RptProcedReq grid and stores the bill
' key in hidRPCSlno. The user types per-line amounts, and SaveRefund turns the grid and the hidden
' total fields into a master DTO plus a list of detail DTOs for CAProcedureRefundBLL. To work with
' an existing refund, Show_RefundBills lists matches in rptBills, Load_RefundBills shows one
' read-only, and the delete handler cancels it unless it is already cancelled or posted into FA.
' State moves between requests only through server controls and hidden inputs, so a bill must be
' searched before saving and a refund loaded before deleting.
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web
Imports System.Web.UI.HtmlControls
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Web.UI.ScriptManager

''' <summary>
''' Code-behind for the procedure bill refund page. Every handler builds its own BLL and GenFunction
''' objects, so the only state between postbacks lives in the controls declared below.
''' </summary>
Public Class Casualty_CAProcedureBillRefund
    Inherits System.Web.UI.Page

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress
    Protected WithEvents txtType As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtBllType As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents lblBillingSerial As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtBill As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents hdnfinyear As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtBillDate As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents btSearch As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents lblBillNo As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblBillDate As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtPatientno As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents hdptno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Key of the bill found by LoadBillDetails. SaveRefund uses it to fetch the bill lines again
    ''' and to link the refund master and each detail to that bill.
    ''' </summary>
    Protected WithEvents hidRPCSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidRpcPatient As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidCounteCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidRpcCance As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Credit-limit patient number taken from the bill, or blank. A non-blank value turns on the
    ''' available-balance message and the discount-limit check in SaveRefund.
    ''' </summary>
    Protected WithEvents HidCrLmtPntNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtSalutat As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents hidSalutation As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtpatientnam As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtDoctorname As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents hidDocode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents chkPatientPayable As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents lblPatient As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents PatientDataDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblPatientPayable As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Patient-payable total that SaveRefund copies into the master. The server code here only
    ''' reads this field and the other hidlbl* totals, and never computes them.
    ''' </summary>
    Protected WithEvents hidlblPatientPayable As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblNetAmt As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblCreditAmt As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidlblCreditAmount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidCreditAmount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents CreditLimtMsg As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Div1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblGross As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidlblGross As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblDiscount As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidlblDiscount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblNet As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidlblNet As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblNonInsured As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblCoPayment As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidlblCopayment As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblDuduct As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidlblDeduct As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblRefundable As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblCreditAmount As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnbeforecr As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents RptProcedReq As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents BillingGridDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnGetbillNo As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnadvsav As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnDelete As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnPrint As Global.System.Web.UI.WebControls.Button
    Protected WithEvents CloseButton As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnCancel As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnView As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hiRefundSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Holds "C" when the loaded refund is cancelled. The delete handler and Load_RefundBills read
    ''' it to block a second cancel.
    ''' </summary>
    Protected WithEvents hidRfcCancel As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' Receives the non-empty result of a successful save, kept on the page for the print step.
    ''' </summary>
    Protected WithEvents hidPrintBill As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents lblSB As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Key of an existing refund. When it is non-blank, the page is viewing a saved refund: save is
    ''' refused, and delete, load and cancel act on this key.
    ''' </summary>
    Protected WithEvents hidRefundSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtRefundNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtDate As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtPatNo As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtPatName As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtBillSearial As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidBillSerial As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnShow As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnLoad As Global.System.Web.UI.WebControls.Button
    Protected WithEvents hidBillSlno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidRPNO As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidRPSLNO As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents rptBills As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents Updatepanel2 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Checks the session on every request. Only the first GET sets the refund date label, shows a
    ''' new refund number and hides the credit-limit message. Postbacks keep what view state
    ''' restored.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim genfun As New GenFunction
        Dim Config As SettingsBLL = New SettingsBLL
        Dim objGenFun As GenFunction
        Dim DecimalPlace As Decimal
        Dim FinYear As String
        objGenFun = New GenFunction
        genfun.CheckSession()
        If Not IsPostBack Then
            Dim hospsetings As HospitalSettingsDto = New HospitalSettingsDto
            Dim hospital As HospitalDto = New HospitalDto
            Dim objHOSsettings As SettingsBLL = New SettingsBLL
            hospsetings = objHOSsettings.GetHospitalSettings()
            DecimalPlace = Convert.ToDecimal(hospital.HospitalDecimal)
            FinYear = Config.GetFinancialYear(Date.Now)
            ' This label is the only source of the refund date. SaveRefund parses it back with the
            ' same dd/MM/yyyy pattern, so the format string must match both places.
            Me.lblBillDate.InnerText = Date.Now.ToString("dd/MM/yyyy")
            GenerateBillNo()
            Me.CreditLimtMsg.Visible = False
        End If
        ' Runs on every request, postbacks included, so the client grid totals and the date picker
        ' are set up again after each round trip.
        objGenFun.RunScript(Me, "GridCalculation();dtp();", True)
    End Sub
    ''' <summary>
    ''' Shows the next refund number and the billing description for the session's counter. The bill
    ''' code from GetCollPrint is passed with "O", the same value SaveRefund stores as RFC_CACR.
    ''' With no counter row, the bill code stays "".
    ''' </summary>
    Private Sub GenerateBillNo()
        Dim Billcode, Collbillprint, BillingDesc As String
        Dim ObjProcedureBilling As CAProcedureBillingBLL = New CAProcedureBillingBLL
        Dim ObjProcedures As CAProceduresBLL = New CAProceduresBLL
        Dim Dtcollprint As DataTable = New DataTable
        Billcode = ""
        Collbillprint = ""
        BillingDesc = ""
        Try
            Dtcollprint = ObjProcedures.GetCollPrint(Session("CACounterCode"))
            If Dtcollprint.Rows.Count > 0 Then
                Billcode = Dtcollprint.Rows(0)("BL_CODE").ToString()
                Collbillprint = Dtcollprint.Rows(0)("CollBill").ToString()
                BillingDesc = Dtcollprint.Rows(0)("BLC_DESC").ToString()
            End If
            ' This number is for display only. SaveRefund asks for a fresh number at save time and
            ' shows that number in its print prompt.
            Me.lblBillNo.InnerText = ObjProcedureBilling.GetProcedurRefundno(Billcode, "O")
            Me.lblBillingSerial.InnerText = BillingDesc
        Catch ex As Exception
            Dim genfun As New GenFunction
            genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Loads the bill the user searched for. It finds the bill header by number, counter bill code
    ''' and date, rejects cancelled bills, fills the patient and doctor fields, sets up the
    ''' credit-limit message, and builds the refund grid from the bill lines with every entry amount
    ''' set to zero.
    ''' </summary>
    Private Sub LoadBillDetails()
        Dim ObjRefund As CAProcedureRefundBLL = New CAProcedureRefundBLL
        Dim DtProcedurebill As DataTable = New DataTable
        Dim DtReq As DataTable = New DataTable
        Dim Dtdetails As DataTable = New DataTable
        Dim genfun As New GenFunction
        Dim objCAProceduresBLL As New CAProceduresBLL
        Dim Billcode As String = ""
        Dim Collbillprint As String = ""
        Dim DRefunddate As Date
        Dim dr As DataRow
        Dim slnoCount As Integer = 0
        Try
            DtProcedurebill = objCAProceduresBLL.GetCollPrint(Session("CACounterCode"))
            If DtProcedurebill.Rows.Count > 0 Then
                Billcode = DtProcedurebill.Rows(0)("BL_CODE").ToString()
                Collbillprint = DtProcedurebill.Rows(0)("CollBill").ToString()
            End If
            ' The search date is parsed as dd/MM/yyyy. btSearch_ServerClick has already made sure
            ' it is not blank.
            genfun.ConvertToDate(Me.txtBillDate.Text, DRefunddate, "dd/MM/yyyy")
            DtProcedurebill = ObjRefund.CA_GetPatientDetails(Me.txtBill.Text, Billcode, DRefunddate)
            If DtProcedurebill.Rows.Count > 0 Then
                ' A cancelled bill stops the load before any field is assigned, so the fields keep
                ' whatever the previous request showed.
                If Not IsDBNull(DtProcedurebill.Rows(0)("RPC_CANCEL")) Then
                    If DtProcedurebill.Rows(0)("RPC_CANCEL") = "C" Then
                        genfun.RunScript(Me, "ShowError('Warning','Bill Cancelled'); ", True)
                        Exit Sub
                    End If
                End If

                Me.txtPatientno.Text = DtProcedurebill.Rows(0)("pt_no").ToString()
                Me.txtSalutat.Text = DtProcedurebill.Rows(0)("sac_alias").ToString()
                Me.txtpatientnam.Text = DtProcedurebill.Rows(0)("ptc_name").ToString()
                Me.hidDocode.Value = DtProcedurebill.Rows(0)("do_code").ToString()
                Me.txtDoctorname.Text = DtProcedurebill.Rows(0)("DOC_NAME").ToString()
                Me.hidCounteCode.Value = DtProcedurebill.Rows(0)("cn_code").ToString()
                Me.hidRPCSlno.Value = DtProcedurebill.Rows(0)("rpc_slno").ToString()
                ' A scheme code on the bill enables the patient-payable checkbox. Without one, the
                ' checkbox stays as the markup left it.
                If Not IsDBNull(DtProcedurebill.Rows(0)("SC_CODE")) Then
                    genfun.RunScript(Me, " $('#chkPatientPayable').attr('disabled', false);", True)
                End If
                ' The bill lines are fetched by the bill key just stored. With no lines the method
                ' exits before the grid is rebound, so the old rows stay visible.
                DtReq = ObjRefund.CA_GetProcedureBillDetails(Me.hidRPCSlno.Value)
                If DtReq.Rows.Count <= 0 Then
                    genfun.RunScript(Me, "ShowError('Error','No transaction Exists'); ", True)
                    Exit Sub
                End If

                If Not IsDBNull(DtProcedurebill.Rows(0)("PTC_CRLIMITPTNO")) Then
                    Me.HidCrLmtPntNo.Value = DtProcedurebill.Rows(0)("PTC_CRLIMITPTNO")
                Else
                    Me.HidCrLmtPntNo.Value = ""
                End If

                ' The available-discount message is shown only for bills with no insurance row
                ' (INS_SLNO empty) whose patient has a credit-limit number. Every other case
                ' clears it. SaveRefund later runs its discount-limit check only while this
                ' message is non-empty.
                If DtProcedurebill.Rows(0)("INS_SLNO").ToString = "" Then
                    If Me.HidCrLmtPntNo.Value <> "" Then

                        Dim DalNSPatSearch As New NSPatientSearchBLL

                        Dim AvailBal As String = ""

                        Me.CreditLimtMsg.Visible = False
                        Me.CreditLimtMsg.InnerHtml = ""
                        genfun.RunScript(Me, "$('#CreditLimtMsg').html('');", False)

                        AvailBal = DalNSPatSearch.GetAvailableDIscountBalance(Me.HidCrLmtPntNo.Value)
                        ' In VB, comparing a String with Nothing treats Nothing as "". So an empty
                        ' balance and a balance of exactly "0" both hide the message, and any
                        ' other text is shown.
                        If AvailBal <> Nothing AndAlso AvailBal <> "0" Then
                            Me.CreditLimtMsg.Visible = True
                            Me.CreditLimtMsg.InnerHtml = ""
                            Me.CreditLimtMsg.InnerHtml = AvailBal
                            ' The same text goes to the server control and, by script, to the
                            ' browser element, so both agree after a partial update.
                            genfun.RunScript(Me, "$('#CreditLimtMsg').html('" & AvailBal & "');", False)
                        Else
                            Me.CreditLimtMsg.InnerHtml = ""
                            Me.CreditLimtMsg.Visible = False
                            genfun.RunScript(Me, "$('#CreditLimtMsg').html('');", False)
                        End If

                    End If

                Else

                    Me.CreditLimtMsg.InnerHtml = ""
                    Me.CreditLimtMsg.Visible = False
                    genfun.RunScript(Me, "$('#CreditLimtMsg').html('');", False)

                End If

            Else
                ' When no bill header is found, DtReq stays empty, so the branch below binds an
                ' empty table and clears the grid.
                genfun.RunScript(Me, "ShowError('Error','Bill number is not valid');", True)
                genfun.RunScript(Me, "dtp();", True)
            End If
            ' Copies the bill lines into a grid table whose columns match those used by
            ' Load_RefundBills, so one repeater template serves both new and saved refunds.
            If Not DtReq.Rows.Count = 0 Then
                Dtdetails.Columns.Add("Slno")
                Dtdetails.Columns.Add("RPC_SLNO")
                Dtdetails.Columns.Add("RPC_CNT")
                Dtdetails.Columns.Add("PDC_DESC")
                Dtdetails.Columns.Add("PD_CODE")
                Dtdetails.Columns.Add("DOC_NAME")
                Dtdetails.Columns.Add("DO_CODE")
                Dtdetails.Columns.Add("RPN_DISPER")
                Dtdetails.Columns.Add("RPN_NETAMT")
                Dtdetails.Columns.Add("RPN_GROAMT")
                Dtdetails.Columns.Add("RPN_DEDUCT")
                Dtdetails.Columns.Add("RPN_COPAYMENT")
                Dtdetails.Columns.Add("RPC_SCHEME")
                Dtdetails.Columns.Add("Discount")
                Dtdetails.Columns.Add("NetAmount")
                Dtdetails.Columns.Add("RefundAmount")
                Dtdetails.Columns.Add("rpn_refund")
                For J As Integer = 0 To DtReq.Rows.Count - 1
                    dr = Dtdetails.NewRow
                    slnoCount = slnoCount + J
                    dr("RPC_SLNO") = slnoCount
                    dr("RPC_SLNO") = DtReq.Rows(J)("RPC_SLNO")
                    dr("RPC_CNT") = DtReq.Rows(J)("RPC_CNT")
                    dr("PDC_DESC") = DtReq.Rows(J)("PDC_DESC")
                    dr("PD_CODE") = DtReq.Rows(J)("PD_CODE")
                    dr("DOC_NAME") = DtReq.Rows(J)("DOC_NAME")
                    dr("DO_CODE") = DtReq.Rows(J)("DO_CODE")
                    dr("RPN_DISPER") = DtReq.Rows(J)("RPN_DISPER")
                    dr("RPN_NETAMT") = DtReq.Rows(J)("RPN_NETAMT")
                    dr("RPN_GROAMT") = DtReq.Rows(J)("RPN_GROAMT")
                    dr("RPN_DEDUCT") = DtReq.Rows(J)("RPN_DEDUCT")
                    dr("RPN_COPAYMENT") = DtReq.Rows(J)("RPN_COPAYMENT")
                    dr("RPC_SCHEME") = DtReq.Rows(J)("RPC_SCHEME")
                    ' SaveRefund skips any row whose amount box still reads exactly "00.00". A row
                    ' left at this literal text counts as not refunded, while "0" or "0.00" would
                    ' count as an entered amount.
                    dr("Discount") = "00.00"
                    dr("NetAmount") = "00.00"
                    dr("RefundAmount") = "00.00"
                    ' Carries the bill line's rpn_refund value into the grid. Load_RefundBills
                    ' always sets this column to "0" for saved refunds.
                    dr("rpn_refund") = DtReq.Rows(J)("rpn_refund")
                    Dtdetails.Rows.Add(dr)
                Next
                Me.RptProcedReq.DataSource = Dtdetails

                Me.RptProcedReq.DataBind()
            Else
                ' Binding an empty table clears the grid whenever there are no bill lines to show.
                RptProcedReq.DataSource = New DataTable
                RptProcedReq.DataBind()
            End If

        Catch ex As Exception
            genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Validates the search before loading. The date is checked first, so a form missing both
    ''' fields only reports the date.
    ''' </summary>
    Protected Sub btSearch_ServerClick(sender As Object, e As EventArgs) Handles btSearch.ServerClick
        Dim genfun As New GenFunction

        If txtBillDate.Text = "" Then
            genfun.RunScript(Me, "ShowError('Warning','Date required');", True)
            Exit Sub
        End If
        If txtBill.Text = "" Then
            genfun.RunScript(Me, "ShowError('Warning','Bill # required');", True)
            txtBill.Focus()
            Exit Sub
        End If
        LoadBillDetails()
    End Sub
    Protected Sub btSave_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        Dim genfun As New GenFunction
        ' A blank refund key means a new refund is being entered. A key left by Load_RefundBills
        ' means a saved refund is on screen, and saved refunds cannot be modified here.
        If Me.hidRefundSlno.Value = "" Then
            SaveRefund()
        Else
            genfun.RunScript(Me, "ShowError('Error','Cannot modify'); ", True)
        End If
    End Sub
    Protected Sub btnShow_ServerClick(sender As Object, e As EventArgs) Handles btnShow.Click
        Show_RefundBills()
    End Sub
    Protected Sub btnLoad_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Load_RefundBills()
    End Sub
    ''' <summary>
    ''' Starts a new refund: shows a fresh number and clears the grid so lines from the previous
    ''' bill cannot be saved again.
    ''' </summary>
    Protected Sub btnGetbillNo_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetbillNo.ServerClick
        GenerateBillNo()
        RptProcedReq.DataSource = New DataTable
        RptProcedReq.DataBind()
    End Sub

    ''' <summary>
    ''' Cancels the loaded refund after three checks: a refund must be loaded, it must not already
    ''' be cancelled, and, when FA posting is on, its date must fall after the last FA posting date.
    ''' </summary>
    Protected Sub btnDelete_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objBilling As New CAProcedureBillingBLL
        Dim genfun As New GenFunction
        Dim dt_Refund As New DataTable
        Dim ObjProcRefund As New CAProcedureRefundBLL
        ' Not (x <> "") is true only when the key is blank, meaning no refund is loaded.
        If Not Me.hidRefundSlno.Value <> "" Then
            genfun.RunScript(Me, "ShowError('Error','Cannot Cancel'); ", True)
            Exit Sub
        Else
            If Me.hidRfcCancel.Value = "C" Then
                genfun.RunScript(Me, "ShowError('Error','Already Cancelled'); ", True)
                Exit Sub
            End If
        End If
        Dim PostedDate As Date = objBilling.GetPostedDate()
        ' The FA parameter decides whether the posting-date rule below applies at all. When it is
        ' off, any loaded, uncancelled refund goes straight to cancellation.
        Dim IsFAParamOn As Boolean = objBilling.GetFAParamValue()
        Dim DtPost As Date, RefundDate As Date
        genfun.ConvertToDate(PostedDate, DtPost, "dd/MM/yyyy")
        ' Rows(0) is read only when the FA parameter is on. An empty result there raises an
        ' exception, because this handler has no Try.
        dt_Refund = ObjProcRefund.CA_GetRefundBillMaster(Me.hidRefundSlno.Value)
        If IsFAParamOn = True Then
            If Not IsDBNull(dt_Refund.Rows(0)("RFD_DATE")) Then
                Dim RefundDateText As String = genfun.GetDateString(dt_Refund.Rows(0)("RFD_DATE"), "dd/MM/yyyy hh:mm:ss tt")
                genfun.ConvertToDate(RefundDateText, RefundDate, "dd/MM/yyyy hh:mm:ss tt")
                ' Only the date part is compared. With a posting date of the 31st, a refund made
                ' at 10:00 on the 31st is blocked, while one made on the 1st of the next month can
                ' be cancelled.
                If RefundDate.Date <= DtPost Then
                    genfun.RunScript(Me, "ShowError('Warning','Cannot Delete Bill ,Already Posted into FA');", False)
                    Exit Sub
                End If
            End If
        End If
        RefundBill_Cancel()
    End Sub
    ''' <summary>
    ''' Builds and saves a refund for the bill in hidRPCSlno. It fetches the bill lines for a
    ''' per-line ceiling, takes a new refund serial and number, fills the master from the hidden
    ''' totals, and adds one detail per grid row with an entered amount. It runs the patient
    ''' discount-limit check when it applies, and reports the outcome through client scripts.
    ''' </summary>
    Private Sub SaveRefund()
        Dim refundMaster As New CAProcedureRefundDto
        Dim Config As SettingsBLL = New SettingsBLL

        Dim ObjGenFun As New GenFunction
        Dim ObjCAProcedures As New CAProceduresBLL
        Dim dt_collprint As New DataTable
        Dim Billcode As String = ""
        Dim Collbillprint As String = ""
        Dim RefundNo As String = ""
        Dim RefundSlno As String = ""
        Dim FinYear As String = ""
        Dim Msg As String = ""
        Dim DRefunddate As Date
        Dim TotDiscount As Double = 0

        Dim ObjRefundbill As CAProcedureBillingBLL = New CAProcedureBillingBLL
        Dim objRefund As CAProcedureRefundBLL = New CAProcedureRefundBLL

        Dim objProBill As CAProcedureRefundBLL = New CAProcedureRefundBLL
        Dim dtprobill As New DataTable
        ' Bill lines are read fresh from the database rather than from the grid, so the ceiling
        ' check below uses stored net amounts.
        dtprobill = objProBill.CA_GetProcedureBillDetails(Me.hidRPCSlno.Value)

        '----- collection print & CA slno ------'
        dt_collprint = ObjCAProcedures.GetCollPrint(Session("CACounterCode"))
        If dt_collprint.Rows.Count > 0 Then
            Billcode = dt_collprint.Rows(0)("BL_CODE").ToString()
            Collbillprint = dt_collprint.Rows(0)("CollBill").ToString()
        End If
        ' The serial and number are requested here, outside the Try. RefundNo is the number later
        ' shown in the print prompt.
        RefundSlno = ObjRefundbill.GetProcedurRefundSlno()
        RefundNo = ObjRefundbill.GetProcedurRefundno(Billcode, "O")
        FinYear = Config.GetFinancialYear(Date.Now)
        ' The refund date comes from the label set on the first page load. The time is taken from
        ' the clock when the save runs.
        ObjGenFun.ConvertToDate(lblBillDate.InnerText, DRefunddate, "dd/MM/yyyy")
        Try
            refundMaster.BL_CODE = Billcode
            refundMaster.RFC_CACR = "O"
            refundMaster.RFC_SLNO = RefundSlno

            refundMaster.RPC_SLNO = Me.hidRPCSlno.Value
            refundMaster.CN_CODE = Me.hidCounteCode.Value

            ' The master totals are taken as posted from hidden fields. Nothing here recomputes
            ' them from the detail rows, so they must agree with the grid when the form is posted.
            refundMaster.RFN_GROAMT = Me.hidlblGross.Value
            refundMaster.RFN_DISAMT = Me.hidlblDiscount.Value

            refundMaster.RFN_NETAMT = Me.hidlblNet.Value
            refundMaster.RFC_FINYEAR = FinYear
            refundMaster.RFC_PATIENT = Me.hidRpcPatient.Value
            refundMaster.US_CODE = HttpContext.Current.Session("UserCode")
            refundMaster.RF_NO = RefundNo
            ' DRefunddate has no time part, so VB turns it into date-only text in the current
            ' culture and then appends the clock time, giving for example "<date> 3:07:09 PM".
            refundMaster.RFD_DATE = DRefunddate & " " & TimeOfDay.ToString("h:mm:ss tt")
            refundMaster.RFC_COLLPRINT = Collbillprint
            refundMaster.RPN_RTTOTDEDUCT = Me.hidlblDeduct.Value
            refundMaster.RPN_RTTOTCOPAYMENT = Me.hidlblCopayment.Value
            refundMaster.RPN_RTPTPAYABLE = Me.hidlblPatientPayable.Value
            refundMaster.RPN_RTCREDIT = Me.hidlblCreditAmount.Value
            ' The checkbox state is stored as "Y" or "N".
            refundMaster.RFC_PATPAYONLY = IIf(Me.chkPatientPayable.Checked = True, "Y", "N")
            refundMaster.MH_CODE = Session("hoCode")

            Dim c As Integer = 0
            Dim Refund_details As New List(Of CAProcedureRefundDetailsDto)
            Dim AmountValue As String
            For i As Integer = 0 To Me.RptProcedReq.Items.Count - 1
                AmountValue = CType(RptProcedReq.Items(i).FindControl("txtAmount"), HtmlInputText).Value
                ' Rows still showing "00.00" are left out of the refund entirely.
                If AmountValue <> "00.00" Then
                    For j As Integer = 0 To dtprobill.Rows.Count - 1
                        ' Each entered amount is checked against the matching bill line by
                        ' procedure code and bill key. For a line with a net amount of 500,
                        ' entering 600 aborts the whole save before anything is written.
                        If CType(RptProcedReq.Items(i).FindControl("hidPdCode"), HtmlInputHidden).Value = dtprobill.Rows(j)("PD_CODE") And Me.hidRPCSlno.Value = dtprobill.Rows(j)("RPC_SLNO") Then
                            If CType(RptProcedReq.Items(i).FindControl("txtAmount"), HtmlInputText).Value > dtprobill.Rows(j)("RPN_NETAMT") Then
                                ObjGenFun.RunScript(Me, "ShowError('Warning', 'Discount Limit has Already Reached for the Patient');", True)
                                Exit Sub
                            End If
                        End If
                    Next
                    c += 1
                    Dim Refnd_detail As New CAProcedureRefundDetailsDto
                    ' The entered amount becomes the detail's gross. Discount and net come from
                    ' the row's hidden fields.
                    Refnd_detail.RPN_GROAMT = CType(RptProcedReq.Items(i).FindControl("txtAmount"), HtmlInputText).Value
                    Refnd_detail.RFD_DATE = DRefunddate & " " & TimeOfDay.ToString("h:mm:ss tt")
                    Refnd_detail.RFC_SLNO = RefundSlno
                    Refnd_detail.RPC_CNT = CType(RptProcedReq.Items(i).FindControl("hidRPCcnt"), HtmlInputHidden).Value
                    Refnd_detail.RPC_SLNO = Me.hidRPCSlno.Value
                    Refnd_detail.PT_NO = Me.txtPatientno.Text
                    Refnd_detail.DO_CODE = CType(RptProcedReq.Items(i).FindControl("hidDocode"), HtmlInputHidden).Value
                    Refnd_detail.PD_CODE = CType(RptProcedReq.Items(i).FindControl("hidPdCode"), HtmlInputHidden).Value
                    Refnd_detail.RFC_PATIENT = Me.hidRpcPatient.Value
                    Refnd_detail.RPN_DISPER = CType(RptProcedReq.Items(i).FindControl("lblDiscPer"), HtmlGenericControl).InnerText
                    Refnd_detail.RPN_DISAMT = CType(RptProcedReq.Items(i).FindControl("hidlblDiscount"), HtmlInputHidden).Value
                    Refnd_detail.RPN_NETAMT = CType(RptProcedReq.Items(i).FindControl("hidlblNetamount"), HtmlInputHidden).Value
                    Refnd_detail.US_CODE = HttpContext.Current.Session("UserCode")
                    Refnd_detail.RPC_SCHEME = CType(RptProcedReq.Items(i).FindControl("hidScheme"), HtmlInputHidden).Value
                    Refnd_detail.RPN_RTDEDUCT = CType(RptProcedReq.Items(i).FindControl("hidRpnDeduct"), HtmlInputHidden).Value
                    Refnd_detail.RPN_RTCOPAYMENT = CType(RptProcedReq.Items(i).FindControl("hidRpcCoPayment"), HtmlInputHidden).Value
                    Refnd_detail.MH_CODE = Session("hoCode")
                    ' Only rows whose scheme is "N" count toward the discount total. Two rows with
                    ' discounts of 20 and 30 and schemes "N" and "Y" give a total of 20.
                    If Refnd_detail.RPC_SCHEME = "N" Then
                        TotDiscount = TotDiscount + Refnd_detail.RPN_DISAMT
                    End If
                    Refund_details.Add(Refnd_detail)
                End If
            Next
            ' With no rows entered, nothing is sent to the BLL and "Cannot save" is shown.
            If Not Refund_details.Count = 0 Then

                ' For a Double, <> Nothing means non-zero. The limit check therefore runs only for
                ' a credit-limit patient with a scheme-"N" discount while the available-balance
                ' message is shown.
                If Me.HidCrLmtPntNo.Value <> "" AndAlso TotDiscount <> Nothing AndAlso Me.CreditLimtMsg.InnerHtml <> "" Then

                    Dim ObjNsPatSearch As New Cylaza.Mediware.CAS.SqlDataLayer.NSPatientSearchDAL
                    Dim DiscLimitMsg As String
                    ' The result codes are: "-1" means the limit is exhausted, "-2" means the
                    ' limit date has passed, any other non-zero number is the maximum allowed
                    ' discount, and "0" passes. Text that CDbl cannot convert is caught below and
                    ' reported as "Cannot save".
                    DiscLimitMsg = ObjNsPatSearch.PatientWiseDiscCheck(Me.HidCrLmtPntNo.Value, TotDiscount, 0)
                    If DiscLimitMsg = "-1" Then
                        ObjGenFun.RunScript(Me, "ShowError('Warning', 'Discount Limit has Already Reached for the Patient');", True)
                        Exit Sub
                    ElseIf DiscLimitMsg = "-2" Then
                        ObjGenFun.RunScript(Me, "ShowError('Warning', 'Discount Limit Date is less than Current Date');", True)
                        Exit Sub
                    ElseIf CDbl(DiscLimitMsg) <> 0 Then
                        ObjGenFun.RunScript(Me, "ShowError('Warning', 'Given discount is not within the limit, Maximum Discount Limit is:" & DiscLimitMsg & "');", True)
                        Exit Sub
                    Else
                        ' Only this path passes the credit-limit patient number to the save. All
                        ' other saves pass "".
                        Msg = objRefund.SaveProcedureBillRefund(refundMaster, Refund_details, Me.HidCrLmtPntNo.Value)
                    End If
                Else
                    Msg = objRefund.SaveProcedureBillRefund(refundMaster, Refund_details, "")
                End If

                ' Any non-empty result is treated as success. It is kept in hidPrintBill and the
                ' print prompt offers the number obtained at the start of this method.
                If Msg <> "" Then
                    Me.hidPrintBill.Value = Msg
                    ObjGenFun.RunScript(Me, "ShowError('Info','Data saved successfully');", False)
                    ObjGenFun.RunScript(Me, " $('#divconfirmation').text('Bill #: " + RefundNo + ". Do you want to print?'); ShowPrintDialog();", False)
                    ObjGenFun.RunScript(Me, "$('#CancellMsgdiv').hide();", False)
                Else
                    ObjGenFun.RunScript(Me, "ShowError('Error','Cannot save'); ", True)
                End If

            Else
                ObjGenFun.RunScript(Me, "ShowError('Error','Cannot save'); ", True)
            End If

        Catch ex As Exception
            ObjGenFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            ObjGenFun.RunScript(Me, "ShowError('Error','Cannot save'); ", True)
        End Try
    End Sub

    ''' <summary>
    ''' Searches saved refunds by date, refund number, patient number, patient name and bill serial,
    ''' all passed as typed, and binds the matches to rptBills. No match binds an empty table, which
    ''' clears earlier results.
    ''' </summary>
    Private Sub Show_RefundBills()
        Dim objRefund As CAProcedureRefundBLL = New CAProcedureRefundBLL
        Dim DtRefund As DataTable = New DataTable
        Dim genfun As New GenFunction
        Dim refunddate As Date
        Try
            ' The search date uses the same dd/MM/yyyy pattern as the bill search.
            genfun.ConvertToDate(Me.txtDate.Value, refunddate, "dd/MM/yyyy")
            DtRefund = objRefund.CA_GetRefundBillDetails(refunddate, Me.txtRefundNo.Value, Me.txtPatNo.Value, txtPatName.Value, txtBillSearial.Value)
            If DtRefund.Rows.Count > 0 Then
                rptBills.DataSource = DtRefund
            Else
                genfun.RunScript(Me, "ShowError('Warning','No data found');", False)
                rptBills.DataSource = New DataTable
            End If
            rptBills.DataBind()
        Catch ex As Exception
            genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Shows a saved refund read-only. It loads the master and detail rows for the key in
    ''' hidRefundSlno, fills the patient fields and refund number, rebuilds RptProcedReq with saved
    ''' amounts, locks the amount boxes, and enables delete only when hidRfcCancel is not "C".
    ''' </summary>
    Private Sub Load_RefundBills()

        Dim objRefund As CAProcedureRefundBLL = New CAProcedureRefundBLL
        Dim dtMAster As DataTable = New DataTable
        Dim DtRefund As DataTable = New DataTable
        Dim Dtdetails As DataTable = New DataTable
        Dim genfun As New GenFunction
        Dim dr As DataRow
        Try
            ' Both lookups use the key posted in hidRefundSlno, which must be set before btnLoad
            ' is clicked.
            dtMAster = objRefund.CA_GetRefundBillMaster(Me.hidRefundSlno.Value)
            DtRefund = objRefund.CA_GetRefundBillDetails(Me.hidRefundSlno.Value)
            Dim slnoCount As Integer = 0
            If dtMAster.Rows.Count > 0 Then
                Me.txtPatientno.Text = dtMAster.Rows(0)("PT_NO").ToString()
                Me.txtSalutat.Text = dtMAster.Rows(0)("sac_alias").ToString()
                Me.txtpatientnam.Text = dtMAster.Rows(0)("ptc_name").ToString()
                Me.hidDocode.Value = dtMAster.Rows(0)("do_code").ToString
                Me.txtDoctorname.Text = dtMAster.Rows(0)("DOC_NAME").ToString
                Me.hidCounteCode.Value = dtMAster.Rows(0)("cn_code").ToString
                Me.txtBill.Text = dtMAster.Rows(0)("rp_no").ToString()
                Me.lblBillNo.InnerText = dtMAster.Rows(0)("RF_NO").ToString()
                ' Writes the key into hiRefundSlno. Save, delete and cancel read hidRefundSlno
                ' instead.
                Me.hiRefundSlno.Value = dtMAster.Rows(0)("RFC_SLNO").ToString()
                ' Hides the bill search area, so a saved refund cannot be mixed with a newly
                ' searched bill.
                genfun.RunScript(Me, " $('#divBillSearh').css('display','none');", False)
            Else
                ' With no master row a warning is shown, but the grid is still rebuilt from
                ' whatever detail rows were returned.
                genfun.RunScript(Me, "ShowError('Warning', 'Refund# id not valid');", True)
            End If

            Dtdetails.Columns.Add("Slno")
            Dtdetails.Columns.Add("RPC_SLNO")
            Dtdetails.Columns.Add("PDC_DESC")
            Dtdetails.Columns.Add("PD_CODE")
            Dtdetails.Columns.Add("DOC_NAME")
            Dtdetails.Columns.Add("DO_CODE")
            Dtdetails.Columns.Add("RPN_DISPER")
            Dtdetails.Columns.Add("RPN_NETAMT")
            Dtdetails.Columns.Add("RPN_GROAMT")
            Dtdetails.Columns.Add("RPN_DEDUCT")
            Dtdetails.Columns.Add("RPN_COPAYMENT")
            Dtdetails.Columns.Add("RPC_SCHEME")
            Dtdetails.Columns.Add("Discount")
            Dtdetails.Columns.Add("NetAmount")
            Dtdetails.Columns.Add("RefundAmount")
            Dtdetails.Columns.Add("RPC_CNT")
            Dtdetails.Columns.Add("rpn_refund")
            genfun.RunScript(Me, "DrawPicker();", False)
            With Me.RptProcedReq
                Dtdetails.Clear()
                For i As Integer = 0 To DtRefund.Rows.Count - 1
                    dr = Dtdetails.NewRow
                    slnoCount = slnoCount + i
                    dr("RPC_SLNO") = slnoCount
                    dr("RPC_SLNO") = DtRefund.Rows(i)("RPC_SLNO")
                    dr("PDC_DESC") = DtRefund.Rows(i)("PDC_DESC")
                    dr("PD_CODE") = DtRefund.Rows(i)("PD_CODE")
                    dr("DOC_NAME") = DtRefund.Rows(i)("DOC_NAME")
                    dr("DO_CODE") = DtRefund.Rows(i)("DO_CODE")
                    dr("RPN_DISPER") = DtRefund.Rows(i)("RPN_DISPER")
                    dr("RPN_NETAMT") = DtRefund.Rows(i)("RPN_NETAMT")
                    dr("RPN_GROAMT") = DtRefund.Rows(i)("RPN_GROAMT")
                    ' The saved RT deduct and copayment values go into the column names the bill
                    ' grid uses, so the same repeater template binds both.
                    dr("RPN_DEDUCT") = DtRefund.Rows(i)("RPN_RTDEDUCT")
                    dr("RPN_COPAYMENT") = DtRefund.Rows(i)("RPN_RTCOPAYMENT")
                    dr("RPC_SCHEME") = DtRefund.Rows(i)("RPC_SCHEME")
                    dr("Discount") = DtRefund.Rows(i)("RPN_DISAMT")
                    dr("NetAmount") = DtRefund.Rows(i)("RPN_NETAMT")
                    dr("RPC_CNT") = DtRefund.Rows(i)("RPC_CNT")
                    dr("rpn_refund") = "0"
                    ' The amount shown is net plus discount. A line saved with a net of 450 and a
                    ' discount of 50 shows 500.
                    dr("RefundAmount") = DtRefund.Rows(i)("RPN_NETAMT") + DtRefund.Rows(i)("RPN_DISAMT")
                    Dtdetails.Rows.Add(dr)
                Next

            End With
            ' Makes every row's amount box read-only in the browser, so a saved refund cannot be
            ' edited there.
            genfun.RunScript(Me, "$('input[id*=RptProcedReq_][id*=_txtAmount]').attr('readonly','readonly');", False)
            RptProcedReq.DataSource = Dtdetails
            RptProcedReq.DataBind()
            ' The cancel flag comes from the posted hidden field. A cancelled refund shows the
            ' cancellation message and disables delete.
            If Me.hidRfcCancel.Value = "C" Then
                btnDelete.Enabled = False
                genfun.RunScript(Me, "$('#CancellMsgdiv').show();", False)
            Else
                btnDelete.Enabled = True
                genfun.RunScript(Me, "$('#CancellMsgdiv').hide();", False)
            End If
            genfun.RunScript(Me, " dis_save();", True)
        Catch ex As Exception
            genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Asks the BLL to cancel the refund in hidRefundSlno. On success it clears the refund search
    ''' results and disables save and delete, so the same refund cannot be acted on again in this
    ''' view. On failure the controls are left as they were.
    ''' </summary>
    Private Sub RefundBill_Cancel()
        Dim objRefund As CAProcedureRefundBLL = New CAProcedureRefundBLL
        Dim genfun As New GenFunction
        Try
            ' The second argument is passed as an empty string on every call from this page.
            If objRefund.CA_RefundBillCancel(Me.hidRefundSlno.Value, "") = True Then
                genfun.RunScript(Me, "ShowError('Info','Refund Cancelled ');", False)
            Else
                genfun.RunScript(Me, "ShowError('Error','Cannot Cancel'); ", True)
                Exit Sub
            End If
            rptBills.DataSource = New DataTable
            rptBills.DataBind()
            btSave.Enabled = False
            btnDelete.Enabled = False
            genfun.RunScript(Me, "$('#CancellMsgdiv').show();", False)
        Catch ex As Exception
            genfun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Registers a script block through ScriptManager so it also runs after UpdatePanel partial
    ''' postbacks. With addScriptTag set, the script is wrapped to run when the document is ready.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then Script = "$(document).ready(function() {   " & Script & "});"
        ' ScriptManager registers only one block per type and key. The key combines the current
        ' second with the next Rnd value, so several calls in one request each get their own
        ' block.
        System.Web.UI.ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), Date.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub
End Class
