''' <summary>
''' Names the columns of the ListCountry municipality table and looks rows up by Istat code or by
''' municipality name. Both lookups query dbGestione._appliDB, not the user database the other
''' modules use. The constants have English names, but their values are the table's Italian column
''' names, such as "Comune" for Municipality, so SQL written by hand must use the values.
''' </summary>
Module SqlListCountry

    Public Class Table_ListCountry
        Public Enum ColumnsPosition
            Istat
            Municipality
            Province
            Country
            Prefix
            Cap
            CodFisco
            People
            Link
        End Enum

        Public Const tableName As String = "ListCountry"
        Public Const Istat As String = "Istat"
        Public Const Municipality As String = "Comune"
        Public Const Province As String = "Provincia"
        Public Const Country As String = "Regione"
        Public Const Prefix As String = "Prefisso"
        Public Const Cap As String = "Cap"
        Public Const CodFisco As String = "CodFisco"
        Public Const People As String = "Abitanti"
        Public Const Link As String = "Link"
    End Class

#Region " Insert queri "

    Public Function selectListCountryByIstat(ByRef istat As String) As String()
        Dim sql As String
        Dim ds As DataSet
        Dim row As DataRow

        ' Only Comune, Provincia and CAP are selected, so the returned array holds the values of
        ' those three columns from the first matching row; the result is Nothing when the Istat
        ' code matches nothing.
        sql = String.Format("select Comune, Provincia, CAP FROM ListCountry where ([Istat] = '{0}')", Replace(istat, "'", "''"))
        ds = dbGestione._appliDB.executeQuery(sql, "table")

        If Not ds Is Nothing Then
            If Not ds.Tables(0) Is Nothing Then
                If ds.Tables(0).Rows.Count > 0 Then
                    row = ds.Tables(0).Rows(0)
                    Return DataUtility.ExtractData.getAllValueFromRow(row)
                End If
            End If
        End If

        Return Nothing
    End Function
#End Region

#Region " Insert queri "

    Public Function selectListCountryByMunicipality(ByRef municipality As String, datalike As Boolean) As DataTable
        Dim sql As String
        Dim ds As DataSet
        Dim modifiedText As String

        modifiedText = municipality.Replace("'", "''")
        ' With datalike set, the name is used as a prefix, so "Ro" matches every municipality
        ' starting with Ro; otherwise only an exact name matches.
        If datalike Then
            sql = String.Format("select * FROM ListCountry where ([Comune] like '{0}%')", modifiedText)
        Else
            sql = String.Format("select * FROM ListCountry where ([Comune] = '{0}')", modifiedText)
        End If

        ds = dbGestione._appliDB.executeQuery(sql, "table")

        ' Returns the first table even when it has no rows, and Nothing only when the query
        ' returns no DataSet.
        If ds Is Nothing Then Return Nothing Else Return ds.Tables(0)
    End Function

#End Region

#Region " Update queri "
#End Region

#Region " Remove queri "
#End Region

End Module
