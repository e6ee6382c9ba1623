Namespace Cylaza.Mediware.CAS.Domain
    Public Class SalutationBLL
        ' The salutation's properties, and the columns they stand for.
        Private Shared ReadOnly Columns As New Dictionary(Of String, String) From {
            {"SaCode", "sa_code"}, {"SaAlias", "sa_alias"}, {"Active", "sa_active"}}

        Public Function RetrieveAsDt(ByVal cri As Core.Criteria) As DataTable
            Dim args As New List(Of Object)
            ' Throws ArgumentException for a property outside Columns or an unknown operator. An
            ' empty Criteria gives no WHERE and so lists every salutation.
            Dim where As String = cri.ToWhere(Columns, args)
            Return PortalDb.Table("SELECT sa_code AS ""SaCode"", sa_alias AS ""SaAlias"" FROM salutation" & where & " ORDER BY sa_code", args.ToArray())
        End Function
    End Class
End Namespace
