Namespace Cylaza.Mediware.CAS.Core
    ' Conditions on an entity's property names, which the entity's BLL turns into a parameterised WHERE.
    Public Class Criteria
        Private ReadOnly _conditions As New List(Of String())
        Private Shared ReadOnly Operators() As String = {"=", "<>", "<", ">", "<=", ">=", "LIKE"}

        Public Sub Clear()
            _conditions.Clear()
        End Sub

        ' andOr joins the condition to the one before it: "OR", else AND.
        Public Sub Add(ByVal field As String, ByVal operation As String, ByVal value As String, ByVal andOr As String)
            _conditions.Add({field, operation, value, andOr})
        End Sub

        ' The WHERE clause on the columns that the entity's properties stand for, its values added to args.
        Friend Function ToWhere(ByVal columns As IDictionary(Of String, String), ByVal args As List(Of Object)) As String
            Dim where As String = ""
            For Each c In _conditions
                Dim operation As String = c(1).Trim().ToUpper()
                If Not columns.ContainsKey(c(0)) OrElse Array.IndexOf(Operators, operation) < 0 Then
                    Throw New ArgumentException("Invalid criteria: " & c(0) & " " & c(1))
                End If
                If where <> "" Then where &= If(c(3).Trim().ToUpper() = "OR", " OR ", " AND ")
                where &= columns(c(0)) & " " & operation & " @p" & args.Count
                args.Add(c(2))
            Next
            Return If(where = "", "", " WHERE " & where)
        End Function
    End Class
End Namespace
