' Declares report removal plus SQL-driven query and name-update operations that implementing
' classes provide.
Imports System.Data

Public Interface ComReport
    Sub removeReport(ByRef idReport As String, ByRef advReport As AdvReport)
    Function executeQuery(ByRef sql As String) As DataTable
    Function updateNameReport(ByRef sql As String) As Boolean
End Interface
