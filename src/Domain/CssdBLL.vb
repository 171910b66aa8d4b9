Namespace Cylaza.Mediware.CAS.Domain
    Public Class CssdBLL
        ''' <summary>
        ''' The kit batches that the outlet's CSSD holds ready for issue (quantity above 0); a non-empty
        ''' itCode narrows them to that kit.
        ''' </summary>
        Public Function GetCssdKitsForIssue(ByVal itCode As String, ByVal outletCode As String) As DataTable
            Return Fill("SELECT s.it_code AS ""IT_CODE"", i.itc_desc AS ""ITC_DESC"", s.itc_batchno AS ""ITC_BATCHNO""," &
                        " s.itn_qty AS ""ITN_QTY"", s.itd_expdate AS ""ITD_EXPDATE""" &
                        " FROM cssd_kit_stock s JOIN item i ON i.it_code = s.it_code" &
                        " WHERE s.outlet_code = @p0 AND s.itn_qty > 0 AND (@p1 = '' OR s.it_code = @p1)" &
                        " ORDER BY i.itc_desc, s.itd_expdate", outletCode, itCode)
        End Function
    End Class
End Namespace
