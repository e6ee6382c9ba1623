Namespace Cylaza.Mediware.CAS.Domain
    ' The hospital's reference lists. An empty code or name asks for all; mode "F" is the list that fills a drop-down.
    Public Class SettingsBLL

        Public Function GetNationality(ByVal code As String, ByVal mode As String, ByVal name As String) As DataTable
            Return PortalDb.Table("SELECT nc_code AS ""NC_CODE"", ncc_nation AS ""NCC_NATION"" FROM nationality" &
                " WHERE (@p0 = '' OR nc_code = @p0) AND (@p1 = '' OR ncc_nation ILIKE @p1 || '%') ORDER BY ncc_nation", code, name)
        End Function

        Public Function GetRegion(ByVal code As String, ByVal mode As String) As DataTable
            Return PortalDb.Table("SELECT rg_code AS ""RG_CODE"", rgc_desc AS ""RGC_DESC"" FROM region" &
                " WHERE (@p0 = '' OR rg_code = @p0) ORDER BY rgc_desc", code)
        End Function

    End Class
End Namespace
