''' <summary>The page's jobs, driven over HTTP through the started site as a browser drives them.</summary>
Public Class PageTests
    ''' <summary>
    ''' xUnit builds a new PageTests for every test, so each test's Browser starts signed out with
    ''' no page state.
    ''' </summary>
    Private ReadOnly Browser As New Site

    ''' <summary>Signs in at the bill's counter and shows the bill.</summary>
    Private Sub ShowBill(ByVal bill As TestBill)
        Browser.SignIn(bill.Counter)
        ' The date is sent with the number because the bill lookup matches both; Site.Today is
        ' today in the dd/MM/yyyy form the page shows.
        Browser.Press("btSearch", "txtBill", bill.BillNo, "txtBillDate", Site.Today)
    End Sub

    ''' <summary>Presses Save with the amount typed into the first row, as the client script fills the fields.</summary>
    Private Function SaveFirstRow(ByVal amount As String, ByVal discount As String, ByVal net As String) As String
        ' Only row 1 gets an amount, so a saved refund has that single line; the footer totals
        ' repeat it, with copayment, deduct and credit at zero and the patient paying the whole
        ' net.
        Return Browser.Press("btSave", Site.Row(1, "txtAmount"), amount, Site.Row(1, "hidlblDiscount"), discount, Site.Row(1, "hidlblNetamount"), net,
            "hidlblGross", amount, "hidlblDiscount", discount, "hidlblNet", net, "hidlblCopayment", "0.00", "hidlblDeduct", "0.00",
            "hidlblPatientPayable", net, "hidlblCreditAmount", "0.00")
    End Function

    <Fact>
    Public Sub OpenPage_SendsToSignInWithoutSession_ShowsSerialRefundNumberAndDateWithOne()
        Dim bill As New TestBill
        ' With a refund numbered 4 already on the bill's serial and type, the page should offer 5,
        ' one past the largest.
        bill.AddRefund(10, rfNo:=4)
        Browser.Open(Site.PagePath)
        Assert.Contains("<h3>Sign in</h3>", Browser.Html)
        Browser.SignIn(bill.Counter)
        Assert.Equal("Serial " & bill.Tag, Browser.Label("lblBillingSerial"))
        Assert.Equal("5", Browser.Label("lblBillNo"))
        Assert.Equal(Site.Today, Browser.Label("lblBillDate"))
    End Sub

    <Fact>
    Public Sub ShowBill_FillsPatientAndLines_DiscountBalance_AndPatientPayableBoxForAScheme()
        Dim bill As New TestBill(scheme:="SC1", creditLimit:=True)
        ' A limit of 100 with 25 used leaves 75.00, the balance the page writes into
        ' CreditLimtMsg.
        TestBill.Run("INSERT INTO patient_discount_limit VALUES (@p0, 100, 25, current_date + 30) RETURNING 1", bill.PtNo)
        ShowBill(bill)
        Assert.Equal(bill.PtNo, Browser.Value("txtPatientno"))
        Assert.Equal("Mr.", Browser.Value("txtSalutat"))
        Assert.Equal("Patient " & bill.Tag, Browser.Value("txtpatientnam"))
        Assert.Equal("Dr. " & bill.Tag, Browser.Value("txtDoctorname"))
        Assert.Equal(2, Browser.RowCount("RptProcedReq"))
        ' Refund amounts start at "00.00", while the hidden net keeps what the bill line allows,
        ' 180.00 for row 1.
        Assert.Equal("00.00", Browser.Value(Site.Row(2, "txtAmount")))
        Assert.Equal("180.00", Browser.Value(Site.Row(1, "hidNetAmount")))
        Assert.Contains("$('#CreditLimtMsg').html('75.00')", Browser.Html)
        ' The patient-payable box is enabled here because the bill carries scheme SC1.
        Assert.Contains("$('#chkPatientPayable').attr('disabled', false)", Browser.Html)
    End Sub

    <Fact>
    Public Sub ShowBill_SaysWhatIsMissingOrWrong()
        Dim bill As New TestBill
        Browser.SignIn(bill.Counter)
        Browser.Press("btSearch", "txtBill", bill.BillNo, "txtBillDate", "")
        Assert.Contains("ShowError('Warning','Date required')", Browser.Html)
        Browser.Press("btSearch", "txtBill", "", "txtBillDate", Site.Today)
        Assert.Contains("ShowError('Warning','Bill # required')", Browser.Html)
        ' Yesterday's date with the right number finds no bill, since the lookup also matches the
        ' bill's date.
        Browser.Press("btSearch", "txtBill", bill.BillNo, "txtBillDate", Date.Today.AddDays(-1).ToString("dd/MM/yyyy"))
        Assert.Contains("ShowError('Error','Bill number is not valid')", Browser.Html)

        Dim cancelled As New TestBill(cancel:="C")
        ShowBill(cancelled)
        Assert.Contains("ShowError('Warning','Bill Cancelled')", Browser.Html)
        Dim empty As New TestBill(lines:=0)
        ShowBill(empty)
        Assert.Contains("ShowError('Error','No transaction Exists')", Browser.Html)
    End Sub

    <Fact>
    Public Sub Save_StoresTheRefundAndItsLines_AndOffersToPrint()
        Dim bill As New TestBill
        ShowBill(bill)
        SaveFirstRow("100.00", "10.00", "90.00")
        Assert.Contains("ShowError('Info','Data saved successfully')", Browser.Html)
        ' The first refund on a fresh serial is number 1, and the page then offers to print it.
        Assert.Contains("Bill #: 1. Do you want to print?'); ShowPrintDialog();", Browser.Html)
        Dim refund As DataRow = TestBill.Run("SELECT * FROM procedure_refund WHERE rpc_slno = @p0", bill.RpcSlno).Rows(0)
        ' The print field holds the refund's key, not its number.
        Assert.Equal(refund("rfc_slno").ToString(), Browser.Value("hidPrintBill"))
        Assert.Equal({1, 100D, 10D, 90D}, {refund("rf_no"), refund("rfn_groamt"), refund("rfn_disamt"), refund("rfn_netamt")})
        Assert.Equal({"O", "tester", "H1", Site.Today}, {refund("rfc_cacr"), refund("us_code"), refund("mh_code"), CDate(refund("rfd_date")).ToString("dd/MM/yyyy")})
        Dim lines As DataTable = TestBill.Run("SELECT rpc_cnt, pt_no, rpn_groamt, rpn_disper, rpn_disamt, rpn_netamt FROM procedure_refund_detail WHERE rfc_slno = @p0", refund("rfc_slno"))
        Assert.Equal(1, lines.Rows.Count)
        ' The 10.00 discount on 100.00 is stored both as 10 percent and as the amount 10.
        Assert.Equal({1, bill.PtNo, 100D, 10D, 10D, 90D}, lines.Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub Save_RefusesWithoutAmounts_OverTheNet_AndForALoadedRefund()
        Dim bill As New TestBill
        ShowBill(bill)
        Browser.Press("btSave")
        Assert.Contains("ShowError('Error','Cannot save')", Browser.Html)
        ' An amount above the line's net is refused, with the same warning text that a used-up
        ' discount limit gets.
        SaveFirstRow("180.01", "18.00", "162.01")
        Assert.Contains("ShowError('Warning', 'Discount Limit has Already Reached for the Patient')", Browser.Html)
        ' Posting the key of a stored refund marks the form as showing a saved refund, which Save
        ' will not change.
        Browser.Press("btSave", "hidRefundSlno", bill.AddRefund(10).ToString())
        Assert.Contains("ShowError('Error','Cannot modify')", Browser.Html)
        ' Only the refund that AddRefund created exists, so none of the refused presses stored
        ' anything.
        Assert.Equal(1, TestBill.Run("SELECT COUNT(*) FROM procedure_refund WHERE rpc_slno = @p0", bill.RpcSlno).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Save_KeepsACreditLimitPatientsDiscountWithinTheLimit()
        Dim bill As New TestBill(creditLimit:=True)
        ' A limit of 100 that is fully used refuses any further discount.
        TestBill.Run("INSERT INTO patient_discount_limit VALUES (@p0, 100, 100, current_date + 30) RETURNING 1", bill.PtNo)
        ShowBill(bill)
        SaveFirstRow("100.00", "10.00", "90.00")
        Assert.Contains("ShowError('Warning', 'Discount Limit has Already Reached for the Patient')", Browser.Html)
        ' With 95 used, 5 remains, so the used-up check passes and the past end date is what stops
        ' the save.
        TestBill.Run("UPDATE patient_discount_limit SET pdl_used = 95, pdl_todate = current_date - 1 WHERE pt_no = @p0 RETURNING 1", bill.PtNo)
        SaveFirstRow("100.00", "10.00", "90.00")
        Assert.Contains("ShowError('Warning', 'Discount Limit Date is less than Current Date')", Browser.Html)
        TestBill.Run("UPDATE patient_discount_limit SET pdl_todate = current_date WHERE pt_no = @p0 RETURNING 1", bill.PtNo)
        ' An end date of today still counts as current; a 10.00 discount against 5 left brings
        ' back the maximum, 5.00.
        SaveFirstRow("100.00", "10.00", "90.00")
        Assert.Contains("Given discount is not within the limit, Maximum Discount Limit is:5.00", Browser.Html)
        SaveFirstRow("50.00", "5.00", "45.00")
        Assert.Contains("ShowError('Info','Data saved successfully')", Browser.Html)
        ' pdl_used grows by the saved discount: 95 + 5 = 100.
        Assert.Equal(100D, CDec(TestBill.Run("SELECT pdl_used FROM patient_discount_limit WHERE pt_no = @p0", bill.PtNo).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub NewRefund_GivesTheNextNumberAndAnEmptyGrid()
        Dim bill As New TestBill
        ShowBill(bill)
        SaveFirstRow("20.00", "2.00", "18.00")
        ' After a save, the new-refund button offers the next number, 2, and clears the grid, so
        ' the Save that follows has nothing to store.
        Browser.Press("btnGetbillNo")
        Assert.Equal("2", Browser.Label("lblBillNo"))
        Assert.Equal(0, Browser.RowCount("RptProcedReq"))
        Browser.Press("btSave")
        Assert.Contains("ShowError('Error','Cannot save')", Browser.Html)
    End Sub

    <Fact>
    Public Sub SearchRefunds_ListsTheRefundsOfTheDate_OrSaysNoDataFound()
        Dim bill As New TestBill
        ' The test expects 27.00 as the stored net of this refund of 30.
        bill.AddRefund(30, rfNo:=7)
        Browser.SignIn(bill.Counter)
        ' The name is typed in lower case and still matches, since the name filter ignores case
        ' and matches any part.
        Browser.Press("btnShow", "txtDate", Site.Today, "txtPatName", "patient " & bill.Tag)
        Assert.Equal(1, Browser.RowCount("rptBills"))
        ' The row shows the serial alias, refund number 7, date, type label, patient, net and a
        ' hidden cancel flag of "N".
        Assert.Equal({bill.Tag, "7", Site.Today, "Op-Credit", bill.PtNo, "27.00", "N"},
            {Browser.Label("rptBills_ctl01_lblDOCNAME_0"), Browser.Label("rptBills_ctl01_txtPriority_0"), Browser.Label("rptBills_ctl01_lblRFdate_0"),
             Browser.Label("rptBills_ctl01_lblType_0"), Browser.Label("rptBills_ctl01_lblPtno_0"), Browser.Label("rptBills_ctl01_lblNet_0"), Browser.Value("rptBills$ctl01$hidCancel")})
        ' Refund number 8 does not match the stored 7, so the list empties and the warning
        ' appears.
        Browser.Press("btnShow", "txtDate", Site.Today, "txtPatName", "", "txtPatNo", bill.PtNo, "txtRefundNo", "8")
        Assert.Contains("ShowError('Warning','No data found')", Browser.Html)
        Assert.Equal(0, Browser.RowCount("rptBills"))
    End Sub

    <Fact>
    Public Sub LoadRefund_ShowsItReadOnly_AndACancelledOneAsCancelled()
        Dim bill As New TestBill
        Dim slno As Integer = bill.AddRefund(40, rfNo:=3)
        Browser.SignIn(bill.Counter)
        Browser.Press("btnLoad", "hidRefundSlno", slno.ToString(), "hidRfcCancel", "N")
        Assert.Equal({bill.PtNo, "Patient " & bill.Tag, bill.BillNo, "3"}, {Browser.Value("txtPatientno"), Browser.Value("txtpatientnam"), Browser.Value("txtBill"), Browser.Label("lblBillNo")})
        Assert.Equal(1, Browser.RowCount("RptProcedReq"))
        Assert.Equal("40.00", Browser.Value(Site.Row(1, "txtAmount")))
        ' A loaded refund's amounts are made read-only and Save is disabled on the client.
        Assert.Contains("$('input[id*=RptProcedReq_][id*=_txtAmount]').attr('readonly','readonly');", Browser.Html)
        Assert.Contains("dis_save();", Browser.Html)
        Assert.Contains("$('#CancellMsgdiv').hide();", Browser.Html)
        ' A cancelled refund loads with the cancelled notice shown and the Delete button disabled.
        Browser.Press("btnLoad", "hidRefundSlno", bill.AddRefund(5, rfNo:=4, cancel:="C").ToString(), "hidRfcCancel", "C")
        Assert.Contains("$('#CancellMsgdiv').show();", Browser.Html)
        Assert.Matches("<input[^>]*name=""btnDelete""[^>]*disabled=", Browser.Html)
    End Sub

    <Fact>
    Public Sub CancelRefund_MarksTheLoadedRefundCancelled()
        Dim bill As New TestBill
        Dim slno As Integer = bill.AddRefund(40)
        Browser.SignIn(bill.Counter)
        Browser.Press("btnLoad", "hidRefundSlno", slno.ToString(), "hidRfcCancel", "N")
        Browser.Press("btnDelete")
        Assert.Contains("ShowError('Info','Refund Cancelled ')", Browser.Html)
        Assert.Equal("C", TestBill.Run("SELECT rfc_cancel FROM procedure_refund WHERE rfc_slno = @p0", slno).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub CancelRefund_RefusesWithoutARefund_TwiceAndOncePostedIntoFA()
        Dim bill As New TestBill
        Browser.SignIn(bill.Counter)
        Browser.Press("btnDelete")
        Assert.Contains("ShowError('Error','Cannot Cancel')", Browser.Html)
        ' A posted flag of "C" gives the already-cancelled message.
        Browser.Press("btnDelete", "hidRefundSlno", bill.AddRefund(5, cancel:="C").ToString(), "hidRfcCancel", "C")
        Assert.Contains("ShowError('Error','Already Cancelled')", Browser.Html)
        Dim cancelledElsewhere As Integer = bill.AddRefund(5, cancel:="C")
        ' Here the flag says "N" but the row is already cancelled, so the guarded update changes
        ' nothing and the page reports that it cannot cancel, without showing the cancelled
        ' notice.
        Browser.Press("btnDelete", "hidRefundSlno", cancelledElsewhere.ToString(), "hidRfcCancel", "N")
        Assert.Contains("ShowError('Error','Cannot Cancel')", Browser.Html)
        Assert.DoesNotContain("$('#CancellMsgdiv').show();", Browser.Html)

        Dim slno As Integer = bill.AddRefund(5)
        Try
            ' With accounts posting on and posted up to today, a refund on today's bill cannot be
            ' cancelled and stays "N".
            TestBill.Run("UPDATE settings SET fa_param = 'Y', fa_posted_date = current_date RETURNING 1")
            Browser.Press("btnDelete", "hidRefundSlno", slno.ToString(), "hidRfcCancel", "N")
            Assert.Contains("ShowError('Warning','Cannot Delete Bill ,Already Posted into FA')", Browser.Html)
            Assert.Equal("N", TestBill.Run("SELECT rfc_cancel FROM procedure_refund WHERE rfc_slno = @p0", slno).Rows(0)(0))
            ' With posting moved back to yesterday and the bill two days back, the test expects
            ' the cancel to go through.
            TestBill.Run("UPDATE settings SET fa_posted_date = current_date - 1 RETURNING 1")
            TestBill.Run("UPDATE procedure_bill SET rpd_date = current_date - 2 WHERE rpc_slno = @p0 RETURNING 1", bill.RpcSlno)
            Browser.Press("btnDelete", "hidRefundSlno", slno.ToString(), "hidRfcCancel", "N")
            Assert.Contains("ShowError('Info','Refund Cancelled ')", Browser.Html)
        Finally
            ' Settings is one shared row, so the flag and date are put back even when an assertion
            ' fails.
            TestBill.Run("UPDATE settings SET fa_param = 'N', fa_posted_date = NULL RETURNING 1")
        End Try
    End Sub
End Class
