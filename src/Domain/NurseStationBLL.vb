Namespace Cylaza.Mediware.CAS.Domain

    Public Class NurseStationBLL

        ''' <summary>
        ''' The outlets, columns OU_CODE and OUC_DESC. Each argument left empty filters nothing: the
        ''' hospital, the blocked flag (Y or N), the outlet type (NS, TH or OT) and the outlet's code.
        ''' </summary>
        Public Function GetOutlets(ByVal HoCode As String, ByVal Blocked As String, ByVal OutletType As String, ByVal OutletCode As String) As DataTable
            Return FillTable("SELECT ou_code AS ""OU_CODE"", ouc_desc AS ""OUC_DESC"" FROM ou_outlet " &
                             "WHERE (@ho = '' OR ou_ho_code = @ho) AND (@blocked = '' OR ou_blocked = @blocked) " &
                             "AND (@type = '' OR ou_type = @type) AND (@code = '' OR ou_code = @code) ORDER BY ouc_desc",
                             "ho", HoCode, "blocked", Blocked, "type", OutletType, "code", OutletCode)
        End Function

    End Class

End Namespace
