''' <summary>Rows of a test's own: a billing serial with its counter, a patient, a doctor and a procedure bill
''' dated today, its patient its own credit-limit patient when asked, whose two lines are 200.00 at 10% (net 180.00) and 50.00 at 0%, on scheme lines when a scheme is given.</summary>
Public Class TestBill
    Public ReadOnly Tag As String = Guid.NewGuid().ToString("N").Substring(0, 8)
    Public ReadOnly RpcSlno As Integer
    Public ReadOnly Property Counter As String = "C" & Tag
    Public ReadOnly Property Serial As String = "S" & Tag
    Public ReadOnly Property PtNo As String = "P" & Tag
    Public ReadOnly Property BillNo As String = "B" & Tag

    Public Sub New(Optional ByVal scheme As String = Nothing, Optional ByVal creditLimit As Boolean = False, Optional ByVal lines As Integer = 2, Optional ByVal cancel As String = Nothing)
        RpcSlno = Run("SELECT COALESCE(MAX(rpc_slno), 0) + 1 FROM procedure_bill").Rows(0)(0)
        Dim schemeFlag As String = If(scheme Is Nothing, "N", "Y")
        Using db As New SqlHelper
            db.Execute("INSERT INTO billing_serial VALUES (@p1, 'Serial ' || @p0, @p0); INSERT INTO counter VALUES (@p2, 'Counter', @p1, 'Y');" &
                "INSERT INTO salutation VALUES (@p0, 'Mr.'); INSERT INTO patient VALUES (@p3, @p0, 'Patient ' || @p0, @p4);" &
                "INSERT INTO doctor VALUES (@p0, 'Dr. ' || @p0); INSERT INTO procedures SELECT @p0 || n, 'Procedure ' || n FROM generate_series(1, 2) n;" &
                "INSERT INTO procedure_bill VALUES (@p5, @p6, @p1, now(), @p3, @p0, @p2, @p7, NULL, @p8);" &
                "INSERT INTO procedure_bill_detail SELECT @p5, n, @p0 || n, @p0, CASE n WHEN 1 THEN 10 ELSE 0 END, CASE n WHEN 1 THEN 200 ELSE 50 END," &
                " CASE n WHEN 1 THEN 180 ELSE 50 END, 5, 7, @p9 FROM generate_series(1, @p10) n",
                Tag, Serial, Counter, PtNo, If(creditLimit, PtNo, Nothing), RpcSlno, BillNo, scheme, cancel, schemeFlag, lines)
        End Using
    End Sub

    ''' <summary>A refund of this bill's first line for the amount given, stored as the page stores one; returns its key.</summary>
    Public Function AddRefund(ByVal amount As Decimal, Optional ByVal rfNo As Integer = 1, Optional ByVal cancel As String = "N") As Integer
        Dim slno As Integer = New CAProcedureBillingBLL().GetProcedurRefundSlno()
        Using db As New SqlHelper
            db.Execute("INSERT INTO procedure_refund (rfc_slno, rf_no, bl_code, rfc_cacr, rpc_slno, cn_code, rfn_groamt, rfn_disamt, rfn_netamt, us_code, rfd_date, rfc_cancel)" &
                " VALUES (@p0, @p1, @p2, 'O', @p3, @p4, @p5, @p5 / 10, @p5 * 0.9, 'tester', now(), @p6);" &
                "INSERT INTO procedure_refund_detail (rfc_slno, rpc_slno, rpc_cnt, pd_code, do_code, pt_no, rpn_groamt, rpn_disper, rpn_disamt, rpn_netamt, rfd_date)" &
                " VALUES (@p0, @p3, 1, @p7, @p9, @p8, @p5, 10, @p5 / 10, @p5 * 0.9, now())",
                slno, rfNo, Serial, RpcSlno, Counter, amount, cancel, Tag & "1", PtNo, Tag)
        End Using
        Return slno
    End Function

    Public Shared Function Run(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Return SqlHelper.GetDataTable(sql, values)
    End Function
End Class
