Imports Xunit
Imports DataUtility

Public Class DataUtilityTests
    <Fact>
    Public Sub RowValuesBecomeStrings()
        Dim tb As New DataTable
        tb.Columns.Add("a", GetType(String))
        tb.Columns.Add("b", GetType(Boolean))
        tb.Columns.Add("c", GetType(Integer))
        tb.Columns.Add("d", GetType(Double))
        Dim row As DataRow = tb.Rows.Add("x", True, 7, 1.5)
        Assert.Equal(New String() {"x", "True", "7", Nothing}, ExtractData.getAllValueFromRow(row))
    End Sub
End Class
