' Reads a procedure bill with its patient and lines, stores a refund against it, lists and reads
' back refunds, and cancels one. The bill-line and refund-line queries share one column prefix and
' join clause, so both grids get the same first ten columns. A save writes the header, each line
' and the credit-limit patient's used discount in one transaction. A refund counts against a bill
' line only while its rfc_cancel is not 'C', which ties CA_GetProcedureBillDetails to
' CA_RefundBillCancel.
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core
    Public Class CAProcedureRefundBLL
        ''' <summary>
        ''' Ends in a comma, so every caller appends at least one more column and then its own FROM
        ''' clause.
        ''' </summary>
        Private Const RefundLineColumns As String = "SELECT l.rpc_slno, l.rpc_cnt, pr.pdc_desc, l.pd_code, d.doc_name, l.do_code, l.rpn_disper, l.rpn_netamt, l.rpn_groamt, l.rpc_scheme, "
        ''' <summary>
        ''' Lines with no doctor still come back, with a null doc_name; lines whose procedure code
        ''' has no procedures row do not.
        ''' </summary>
        Private Const RefundLineJoins As String = " JOIN procedures pr ON pr.pd_code = l.pd_code LEFT JOIN doctor d ON d.do_code = l.do_code "
        ''' <summary>
        ''' Needs procedure_bill aliased b before it; a missing salutation or doctor only leaves
        ''' nulls.
        ''' </summary>
        Private Const BillPatientJoins As String = " JOIN patient p ON p.pt_no = b.pt_no LEFT JOIN salutation s ON s.sa_code = p.sa_code LEFT JOIN doctor d ON d.do_code = b.do_code "

        ''' <summary>The bill of that number, serial and date with its patient and doctor.</summary>
        Public Function CA_GetPatientDetails(ByVal billNo As String, ByVal blCode As String, ByVal billDate As Date) As DataTable
            ' Only the date parts are compared, so a bill stored with a time of day still matches
            ' the day asked for.
            Return SqlHelper.GetDataTable("SELECT b.rpc_cancel, b.pt_no, s.sac_alias, p.ptc_name, b.do_code, d.doc_name, b.cn_code, b.rpc_slno, b.sc_code, p.ptc_crlimitptno, b.ins_slno FROM procedure_bill b" & BillPatientJoins &
                "WHERE b.rp_no = @p0 AND b.bl_code = @p1 AND b.rpd_date::date = @p2::date", billNo, blCode, billDate)
        End Function

        ''' <summary>The bill's lines; rpn_refund is what refunds not cancelled already took of each.</summary>
        Public Function CA_GetProcedureBillDetails(ByVal rpcSlno As String) As DataTable
            Return SqlHelper.GetDataTable(RefundLineColumns & "l.rpn_deduct, l.rpn_copayment, COALESCE((SELECT SUM(rd.rpn_groamt) FROM procedure_refund_detail rd JOIN procedure_refund r ON r.rfc_slno = rd.rfc_slno " &
                "WHERE rd.rpc_slno = l.rpc_slno AND rd.rpc_cnt = l.rpc_cnt AND r.rfc_cancel <> 'C'), 0) AS rpn_refund FROM procedure_bill_detail l" & RefundLineJoins & "WHERE l.rpc_slno::text = @p0 ORDER BY l.rpc_cnt", rpcSlno)
        End Function

        ''' <summary>Stores the refund and its lines in one transaction; a credit-limit patient's used discount grows by the refund's discount.
        ''' Returns the refund's key, "" when it could not be saved.</summary>
        Public Function SaveProcedureBillRefund(ByVal master As CAProcedureRefundDto, ByVal details As List(Of CAProcedureRefundDetailsDto), ByVal crLimitPtNo As String) As String
            ' Any failure, from a malformed DTO string to a database error, is logged and reported
            ' as "".
            Try
                Using db As New SqlHelper
                    ' The header insert runs first in the transaction; if a line insert then
                    ' throws, the uncommitted transaction is discarded with the helper and the
                    ' header goes too.
                    db.BeginTransaction()
                    db.Execute("INSERT INTO procedure_refund (rfc_slno, rf_no, bl_code, rfc_cacr, rpc_slno, cn_code, rfn_groamt, rfn_disamt, rfn_netamt, rfc_finyear, rfc_patient, us_code, rfd_date, rfc_collprint, " &
                        "rpn_rttotdeduct, rpn_rttotcopayment, rpn_rtptpayable, rpn_rtcredit, rfc_patpayonly, mh_code) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19)",
                        CInt(master.RFC_SLNO), CInt(master.RF_NO), master.BL_CODE, master.RFC_CACR, CInt(master.RPC_SLNO), master.CN_CODE, CDec(master.RFN_GROAMT), CDec(master.RFN_DISAMT), CDec(master.RFN_NETAMT),
                        master.RFC_FINYEAR, master.RFC_PATIENT, master.US_CODE, CDate(master.RFD_DATE), master.RFC_COLLPRINT, CDec(master.RPN_RTTOTDEDUCT), CDec(master.RPN_RTTOTCOPAYMENT), CDec(master.RPN_RTPTPAYABLE),
                        CDec(master.RPN_RTCREDIT), master.RFC_PATPAYONLY, master.MH_CODE)
                    For Each line As CAProcedureRefundDetailsDto In details
                        db.Execute("INSERT INTO procedure_refund_detail (rfc_slno, rpc_slno, rpc_cnt, pd_code, do_code, pt_no, rfc_patient, rpn_groamt, rpn_disper, rpn_disamt, rpn_netamt, rpn_rtdeduct, rpn_rtcopayment, rpc_scheme, " &
                            "rfd_date, us_code, mh_code) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16)",
                            CInt(line.RFC_SLNO), CInt(line.RPC_SLNO), CInt(line.RPC_CNT), line.PD_CODE, line.DO_CODE, line.PT_NO, line.RFC_PATIENT, CDec(line.RPN_GROAMT), CDec(line.RPN_DISPER), CDec(line.RPN_DISAMT),
                            CDec(line.RPN_NETAMT), CDec(line.RPN_RTDEDUCT), CDec(line.RPN_RTCOPAYMENT), line.RPC_SCHEME, CDate(line.RFD_DATE), line.US_CODE, line.MH_CODE)
                    Next
                    ' An empty or Nothing crLimitPtNo skips the update; otherwise pdl_used grows
                    ' by the whole refund discount, so 10 used plus 3.00 leaves 87.00 of a 100
                    ' limit.
                    If crLimitPtNo <> "" Then
                        db.Execute("UPDATE patient_discount_limit SET pdl_used = pdl_used + @p1 WHERE pt_no = @p0", crLimitPtNo, CDec(master.RFN_DISAMT))
                    End If
                    db.Commit()
                End Using
                ' The key comes from the caller's DTO; this method generates none.
                Return master.RFC_SLNO
            Catch ex As Exception
                Call New GenFunction().AddToLogFile("Method : SaveProcedureBillRefund , Exception: " & ex.Message, ex, master.US_CODE, "")
                Return ""
            End Try
        End Function

        ''' <summary>The refunds of the date, narrowed by the filters that are not empty.</summary>
        Public Function CA_GetRefundBillDetails(ByVal refundDate As Date, ByVal refundNo As String, ByVal ptNo As String, ByVal ptName As String, ByVal billSerial As String) As DataTable
            ' An empty filter is switched off by its "@pN = ''" test; the name matches any part,
            ' ignoring case, and billSerial is compared with the serial's alias, not its code.
            Return SqlHelper.GetDataTable("SELECT bs.blc_alias, r.rfc_slno, r.rf_no, r.rfd_date, r.rfc_cacr, b.pt_no, p.ptc_name, r.rfn_netamt, u.usc_name, r.rfc_cancel FROM procedure_refund r " &
                "JOIN billing_serial bs ON bs.bl_code = r.bl_code JOIN procedure_bill b ON b.rpc_slno = r.rpc_slno JOIN patient p ON p.pt_no = b.pt_no LEFT JOIN users u ON u.us_code = r.us_code " &
                "WHERE r.rfd_date::date = @p0::date AND (@p1 = '' OR r.rf_no::text = @p1) AND (@p2 = '' OR b.pt_no = @p2) AND (@p3 = '' OR p.ptc_name ILIKE '%' || @p3 || '%') AND (@p4 = '' OR bs.blc_alias = @p4) " &
                "ORDER BY r.rfc_slno", refundDate, refundNo, ptNo, ptName, billSerial)
        End Function

        ''' <summary>The lines of a refund.</summary>
        Public Function CA_GetRefundBillDetails(ByVal rfcSlno As String) As DataTable
            ' Ends with the refund's own deduct, copayment and discount amounts instead of the
            ' refunded total.
            Return SqlHelper.GetDataTable(RefundLineColumns & "l.rpn_rtdeduct, l.rpn_rtcopayment, l.rpn_disamt FROM procedure_refund_detail l" & RefundLineJoins & "WHERE l.rfc_slno::text = @p0 ORDER BY l.rpc_cnt", rfcSlno)
        End Function

        ''' <summary>A refund with its bill, patient and doctor.</summary>
        Public Function CA_GetRefundBillMaster(ByVal rfcSlno As String) As DataTable
            Return SqlHelper.GetDataTable("SELECT b.pt_no, s.sac_alias, p.ptc_name, b.do_code, d.doc_name, r.cn_code, b.rp_no, r.rf_no, r.rfc_slno, r.rfd_date, b.rpd_date FROM procedure_refund r " &
                "JOIN procedure_bill b ON b.rpc_slno = r.rpc_slno" & BillPatientJoins & "WHERE r.rfc_slno::text = @p0", rfcSlno)
        End Function

        ''' <summary>Marks the refund cancelled; False when there is no such refund not yet cancelled.</summary>
        Public Function CA_RefundBillCancel(ByVal rfcSlno As String, ByVal remarks As String) As Boolean
            Using db As New SqlHelper
                ' The guard makes a repeat cancel update no rows and return False, leaving the
                ' first remarks in place.
                Return db.Execute("UPDATE procedure_refund SET rfc_cancel = 'C', rfc_cancelremarks = @p1 WHERE rfc_slno::text = @p0 AND rfc_cancel <> 'C'", rfcSlno, remarks) > 0
            End Using
        End Function
    End Class
End Namespace
