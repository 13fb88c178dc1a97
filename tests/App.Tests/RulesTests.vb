''' <summary>The rules the jobs rest on, through the classes the page calls, on PostgreSQL.</summary>
Public Class RulesTests
    Private ReadOnly Refunds As New CAProcedureRefundBLL

    ''' <summary>
    ''' A header for the bill's serial with type "O", discount 3.00 and net 27.00 whatever gross is
    ''' passed, dated on a fixed day, with RF_NO 1.
    ''' </summary>
    Private Shared Function Refund(ByVal bill As TestBill, ByVal slno As String, ByVal amount As String) As CAProcedureRefundDto
        Return New CAProcedureRefundDto With {.BL_CODE = bill.Serial, .RFC_CACR = "O", .RFC_SLNO = slno, .RPC_SLNO = bill.RpcSlno.ToString(), .CN_CODE = bill.Counter,
            .RFN_GROAMT = amount, .RFN_DISAMT = "3.00", .RFN_NETAMT = "27.00", .RFC_FINYEAR = "", .RFC_PATIENT = "", .US_CODE = "tester", .RF_NO = "1",
            .RFD_DATE = "2026-12-18 10:00:00", .RFC_COLLPRINT = "Y", .RPN_RTTOTDEDUCT = "0", .RPN_RTTOTCOPAYMENT = "0", .RPN_RTPTPAYABLE = "27.00",
            .RPN_RTCREDIT = "0", .RFC_PATPAYONLY = "N", .MH_CODE = "H1"}
    End Function

    Private Shared Function Line(ByVal bill As TestBill, ByVal slno As String, ByVal amount As String) As List(Of CAProcedureRefundDetailsDto)
        Return New List(Of CAProcedureRefundDetailsDto) From {New CAProcedureRefundDetailsDto With {.RFC_SLNO = slno, .RPC_SLNO = bill.RpcSlno.ToString(), .RPC_CNT = "1",
            .PT_NO = bill.PtNo, .DO_CODE = bill.Tag, .PD_CODE = bill.Tag & "1", .RFC_PATIENT = "", .RPN_GROAMT = amount, .RPN_DISPER = "10", .RPN_DISAMT = "3.00",
            .RPN_NETAMT = "27.00", .RPN_RTDEDUCT = "0", .RPN_RTCOPAYMENT = "0", .RPC_SCHEME = "N", .RFD_DATE = "2026-12-18 10:00:00", .US_CODE = "tester", .MH_CODE = "H1"}}
    End Function

    Private Function Refunded(ByVal bill As TestBill) As Decimal
        Return Refunds.CA_GetProcedureBillDetails(bill.RpcSlno.ToString()).Rows(0)("rpn_refund")
    End Function

    <Fact>
    Public Sub RefundNumbers_CountPerBillingSerialAndType_KeysOverAll()
        Dim billing As New CAProcedureBillingBLL
        Dim bill As New TestBill
        Assert.Equal("1", billing.GetProcedurRefundno(bill.Serial, "O"))
        Dim slno As Integer = bill.AddRefund(10, rfNo:=1)
        ' Once number 1 is stored the next is 2, but only for that serial and type; another type
        ' or another serial still starts at 1.
        Assert.Equal("2", billing.GetProcedurRefundno(bill.Serial, "O"))
        Assert.Equal("1", billing.GetProcedurRefundno(bill.Serial, "C"))
        Assert.Equal("1", billing.GetProcedurRefundno(New TestBill().Serial, "O"))
        ' The key is counted over all refunds, one past the largest.
        Assert.Equal((slno + 1).ToString(), billing.GetProcedurRefundSlno())
    End Sub

    <Fact>
    Public Sub SaveRefund_CountsInWhatTheLineHasRefunded_UntilCancelled()
        Dim bill As New TestBill(creditLimit:=True)
        TestBill.Run("INSERT INTO patient_discount_limit VALUES (@p0, 100, 10, current_date) RETURNING 1", bill.PtNo)
        Dim slno As String = New CAProcedureBillingBLL().GetProcedurRefundSlno()
        Assert.Equal(slno, Refunds.SaveProcedureBillRefund(Refund(bill, slno, "30.00"), Line(bill, slno, "30.00"), bill.PtNo))
        Assert.Equal(30D, Refunded(bill))
        ' 100 minus (10 used + the 3.00 discount) leaves 87.00.
        Assert.Equal("87.00", New NSPatientSearchBLL().GetAvailableDIscountBalance(bill.PtNo))
        ' The search uses the refund's fixed day, with bill.Tag as the serial alias.
        Assert.Equal(1, Refunds.CA_GetRefundBillDetails(Date.Parse("2026-12-18"), "", bill.PtNo, "", bill.Tag).Rows.Count)

        Assert.True(Refunds.CA_RefundBillCancel(slno, ""))
        ' A second cancel finds nothing to update and returns False, and the line's refunded total
        ' drops back to 0.
        Assert.False(Refunds.CA_RefundBillCancel(slno, ""))
        Assert.Equal(0D, Refunded(bill))
    End Sub

    <Fact>
    Public Sub SaveRefund_StoresNothingWhenALineCannotBeStored()
        Dim bill As New TestBill
        Dim slno As String = New CAProcedureBillingBLL().GetProcedurRefundSlno()
        ' The header insert runs, then the empty line amount throws; the save returns "" and the
        ' header is not kept either.
        Assert.Equal("", Refunds.SaveProcedureBillRefund(Refund(bill, slno, "30.00"), Line(bill, slno, ""), ""))
        Assert.Equal(0, Refunds.CA_GetRefundBillMaster(slno).Rows.Count)
    End Sub

    <Fact>
    Public Sub DiscountCheck_AnswersUsedUp_PastDate_TheMaximum_OrWithinTheLimit()
        Dim check As New NSPatientSearchDAL
        Dim bill As New TestBill
        Assert.Equal("0", check.GetAvailableDIscountBalance(bill.PtNo))
        TestBill.Run("INSERT INTO patient_discount_limit VALUES (@p0, 50, 50, current_date) RETURNING 1", bill.PtNo)
        Assert.Equal("-1", check.PatientWiseDiscCheck(bill.PtNo, 1, 0))
        ' Counting the 5 already given back, the balance is 5, and a discount of 5 is within it.
        Assert.Equal("0", check.PatientWiseDiscCheck(bill.PtNo, 5, 5))
        TestBill.Run("UPDATE patient_discount_limit SET pdl_used = 40, pdl_todate = current_date - 1 WHERE pt_no = @p0 RETURNING 1", bill.PtNo)
        ' 10 is left but the end date was yesterday, so the date check answers "-2".
        Assert.Equal("-2", check.PatientWiseDiscCheck(bill.PtNo, 1, 0))
        TestBill.Run("UPDATE patient_discount_limit SET pdl_todate = current_date WHERE pt_no = @p0 RETURNING 1", bill.PtNo)
        ' 10.01 is over the 10 left and returns the maximum, "10.00"; exactly 10 is within.
        Assert.Equal("10.00", check.PatientWiseDiscCheck(bill.PtNo, 10.01, 0))
        Assert.Equal("0", check.PatientWiseDiscCheck(bill.PtNo, 10, 0))
    End Sub

    <Fact>
    Public Sub FinancialYear_IsTheOneThatHoldsTheDate()
        Dim settings As New SettingsBLL
        TestBill.Run("INSERT INTO financial_year VALUES ('FY1990', '1990-04-01', '1991-03-31') ON CONFLICT DO NOTHING RETURNING 1")
        ' 18:00 on the year's last day still falls in it, because the time is dropped.
        Assert.Equal("FY1990", settings.GetFinancialYear(New Date(1991, 3, 31, 18, 0, 0)))
        Assert.Equal("FY1990", settings.GetFinancialYear(New Date(1990, 4, 1)))
        Assert.Equal("", settings.GetFinancialYear(New Date(1990, 3, 31)))
    End Sub
End Class
