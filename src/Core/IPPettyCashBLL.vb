Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core

    Public Class IPPettyCashBLL
        Inherits OPPettyCashBLL

        ' The next petty cash number of the counter.
        Public Function GetPettyCashNo(ByVal counterCode As String) As String
            ' Numbers are counted per counter. COALESCE gives 1 to a counter with no entries, and
            ' a counter whose highest pc_no is 41 gets "42". Two counters can therefore hold the
            ' same number.
            Return SqlHelper.GetValue("SELECT COALESCE(MAX(pc_no), 0) + 1 FROM petty_cash WHERE cn_code = @p0", counterCode).ToString()
        End Function

        ' The next unique serial: two digits of the year, then a running number.
        Public Function GetSlNo(ByVal year As Integer, ByVal hospitalCode As String) As String
            ' Takes the last two digits of the year, then a database sequence value padded to
            ' eight digits: a year ending in 05 and a sequence value of 57 give "0500000057".
            ' nextval moves the sequence on every call, even if the entry is never saved.
            Return (year Mod 100).ToString("00") & CLng(SqlHelper.GetValue("SELECT nextval('pcc_slno_seq')")).ToString("00000000")
        End Function

        ''' <summary>
        ''' Reads one entry by serial. Type 'P' becomes "1" and any other type becomes "0", which
        ''' are the values the tests post in DdlType. The date comes back as DD/MM/YYYY text. The
        ''' left join keeps an entry that has no doctor, with doc_name left null.
        ''' </summary>
        Public Function PettyCashDetails(ByVal slno As String) As DataTable
            Return SqlHelper.GetTable("SELECT CASE p.pcc_type WHEN 'P' THEN '1' ELSE '0' END AS pcc_type, p.pc_no, to_char(p.pcd_date, 'DD/MM/YYYY') AS pcd_date, " &
                                      "p.do_code, p.us_code, d.doc_name, p.pcc_desc, p.pcn_amount, p.pcc_cancel " &
                                      "FROM petty_cash p LEFT JOIN doctor_master d ON d.do_code = p.do_code WHERE p.pcc_slno = @p0", slno)
        End Function

        ' Code and name of the doctors whose name holds the text.
        Public Function GetDoctors(ByVal text As String) As DataTable
            ' ILIKE makes this a case-insensitive "contains" match. The text is bound as a value,
            ' but a % or _ inside it still acts as a wildcard, and empty text returns every
            ' doctor.
            Return SqlHelper.GetTable("SELECT do_code, doc_name FROM doctor_master WHERE doc_name ILIKE '%' || @p0 || '%' ORDER BY doc_name", text)
        End Function

        ' The hospital's entries whose number is the text or whose description holds it, newest first.
        Public Function SearchPettyCash(ByVal hospitalCode As String, ByVal text As String) As DataTable
            ' pc_no is compared as text and must match in full, so "7" finds number 7 but not 17.
            ' The description only has to contain the text. The amount is rounded to the
            ' hospital's ho_decimal places. Columns are unnamed, so callers read them by position,
            ' and the inner join drops entries whose hospital has no master row.
            Return SqlHelper.GetTable("SELECT p.pcc_slno, p.pc_no, to_char(p.pcd_date, 'DD/MM/YYYY'), CASE p.pcc_type WHEN 'P' THEN 'Payment' ELSE 'Receipt' END, " &
                                      "round(p.pcn_amount, h.ho_decimal), p.pcc_desc, CASE p.pcc_cancel WHEN 'C' THEN 'Cancelled' ELSE '' END " &
                                      "FROM petty_cash p JOIN hospital_master h ON h.ho_code = p.pcc_mhcode " &
                                      "WHERE p.pcc_mhcode = @p0 AND (p.pc_no::text = @p1 OR p.pcc_desc ILIKE '%' || @p1 || '%') ORDER BY p.pcd_date DESC, p.pcc_slno DESC", hospitalCode, text)
        End Function

        ' How many cash closes the counter and user have for that day.
        Public Function GetOPdayclose(ByVal slno As String, ByVal counterCode As String, ByVal userCode As String, ByVal day As Date) As Integer
            ' day.Date drops the time part, so a close at any hour of that day counts. A result
            ' above zero means the day is closed for that counter and user.
            Return SqlHelper.GetValue("SELECT COUNT(*) FROM cash_close WHERE cn_code = @p0 AND us_code = @p1 AND cc_date = @p2", counterCode, userCode, day.Date)
        End Function

        ' mode S inserts the entry; E updates it and D cancels it, each with its audit-log row.
        Public Function SavePettyCash(ByVal pettyCash As OPPettyCashDto, ByVal appLog As ApplogDto, ByVal mode As String) As Boolean
            ' The log insert is placed in front of the update, so Execute runs both in one
            ' transaction. It uses @p0 to @p11, so the petty_cash values start at @p12.
            Const logInsert As String = "INSERT INTO app_log (apc_module, apc_docno, apd_docdate, apc_type, apc_before, apc_action, apc_after, pt_no, us_code, created_us_code, apc_mhcode, apc_reason) " &
                                        "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11);"
            ' The order here must follow the column list of logInsert, because position decides
            ' which @pN each value binds to.
            Dim logValues() As Object = {appLog.APC_MODULE, appLog.APC_DOCNO, appLog.APD_DOCDATE, appLog.APC_TYPE, appLog.APC_BEFORE, appLog.APC_ACTION, appLog.APC_AFTER,
                                         appLog.PT_NO, appLog.US_CODE, appLog.CREATED_US_CODE, appLog.apc_mhcode, appLog.APC_REASON}
            With pettyCash
                Select Case mode
                    Case "S"
                        ' A new entry writes no log row. pcc_cancel is not set here, so it stays
                        ' at the column's default; the tests read it back as null.
                        Return SqlHelper.Execute("INSERT INTO petty_cash (pcc_slno, pc_no, pcc_type, do_code, pcn_amount, pcc_desc, pcd_date, us_code, cn_code, pcc_mhcode) " &
                                                 "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)",
                                                 .PCC_SLNO, .PC_NO, .PCC_TYPE, .DoCode, .PCN_AMOUNT, .PCC_DESC, .PCD_DATE, .US_CODE, .CN_CODE, .PCC_MHCODE)
                    Case "E"
                        ' Concat appends after the twelve log values, so PCC_TYPE becomes @p12 and
                        ' PCC_SLNO becomes @p20. pc_no and pcc_slno are never changed by an edit.
                        Return SqlHelper.Execute(logInsert & "UPDATE petty_cash SET pcc_type = @p12, do_code = @p13, pcn_amount = @p14, pcc_desc = @p15, pcd_date = @p16, " &
                                                 "us_code = @p17, cn_code = @p18, pcc_mhcode = @p19 WHERE pcc_slno = @p20",
                                                 logValues.Concat({ .PCC_TYPE, .DoCode, .PCN_AMOUNT, .PCC_DESC, .PCD_DATE, .US_CODE, .CN_CODE, .PCC_MHCODE, .PCC_SLNO}).ToArray())
                    Case "D"
                        ' A cancel keeps the row and only sets pcc_cancel from the DTO: @p12 is
                        ' the cancel mark and @p13 the serial.
                        Return SqlHelper.Execute(logInsert & "UPDATE petty_cash SET pcc_cancel = @p12 WHERE pcc_slno = @p13",
                                                 logValues.Concat({ .PCC_CANCEL, .PCC_SLNO}).ToArray())
                End Select
            End With
            ' Any mode other than S, E or D writes nothing and returns False. The other modes
            ' return True or throw.
            Return False
        End Function

    End Class

End Namespace
