Imports ManagementDbFile

''' <summary>
''' Reads and writes the ServiceList table of the user database through dbGestione._userDB. Insert
''' and edit fill a SqlScript with the table's column list and run the SQL it generates, while
''' delete and the selects use plain SQL text. loadComboServicesList turns the rows from
''' selectServicesList into combo box items.
''' </summary>
Module SqlService

    ' Inserisce la nuova riga nella tabella restituendo la posizione dove andra'.
    Public Function newServiceList(ByRef name As String,
                                   ByRef description As String) As Short

        ' Inizializzo una variabile Ushort con il suo valore per le conversioni necessaria
        Dim idxPosition As UInt16 = 0
        Dim ds As DataSet
        Dim sql As String

        ' Ids are read in ascending order so the loop below can find the first gap, meaning the
        ' first id that differs from its row index.
        sql = "select [Id] from ServiceList ORDER BY [Id];"

        ds = dbGestione._userDB.executeQuery(sql, "sql")

        Dim dt As DataTable = ds.Tables(0)
        If (dt IsNot Nothing) And (dt.Rows.Count <> 0) Then

            ' Example: ids 0,1,3 stop at index 2, so 2 is reused. Ids 0,1,2 run through every row
            ' and leave idxPosition at 3, the row count. An empty table skips the loop and keeps
            ' 0.
            For idxPosition = 0 To dt.Rows.Count - 1
                ' Se rilevo trovato l'elemento o se l'indice raggiunge il valore di uscita esco dal ciclo.

                If (dt.Rows(idxPosition)(0) <> idxPosition) Then
                    Exit For
                End If

            Next
        End If

        Dim sqlscript As SqlScript = dbGestione._userDB.getInfoTableForSqlScript("ServiceList", Nothing)
        Dim columns() As String = GestioneDb.Table_ServiceList._AllColumnsName
        ' The id comes first, followed by name and description, matching the column order returned
        ' by _AllColumnsName.
        Dim dataToLoad As String() = {CType(idxPosition, String), name, description}

        sqlscript.loadDataIntoTableForGenericSqlCommand(columns, dataToLoad, SqlScript.LoadDataOption.LoadAuto)

        ' The insert runs only when SqlScript reports a completed insert script; otherwise, or
        ' when the database does not return executeNonQueryOk, the function falls through to -1.
        If sqlscript.sqlInsertScript = SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then

            Dim res As DbSdf.ExecuteNonQueryMessage = dbGestione._userDB.executeNonQuery(sqlscript.sqlScript)

            ' Controllo se il risultato e' quello desiderato
            If res = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then Return CType(idxPosition, Short)

        End If

        Return -1

    End Function

    ''' <summary>
    ''' Updates the ServiceList row identified by id, using the same column order and SqlScript path
    ''' as newServiceList but requesting the update script.
    ''' </summary>
    Public Function editServiceList(ByRef id As String, ByRef name As String, ByRef description As String) As Boolean
        Dim sqlscript As SqlScript = dbGestione._userDB.getInfoTableForSqlScript("ServiceList", Nothing)
        Dim columns() As String = GestioneDb.Table_ServiceList._AllColumnsName
        Dim dataToLoad As String() = {id, name, description}

        sqlscript.loadDataIntoTableForGenericSqlCommand(columns, dataToLoad, SqlScript.LoadDataOption.LoadAuto)

        If sqlscript.sqlUpdateScript = SqlScript.SqlUpdateScriptMessage.SqlScriptUpdateCompleted Then

            Dim res As DbSdf.ExecuteNonQueryMessage = dbGestione._userDB.executeNonQuery(sqlscript.sqlScript)

            ' Controllo se il risultato e' quello desiderato
            Return CBool(res)

        End If

        ' Forzo l'errore per il colore rosso.
        Return True

    End Function

    Public Function removeServiceList(ByRef id As String) As DbSdf.ExecuteNonQueryMessage
        ' id must parse as an Integer, or Integer.Parse throws before any SQL runs; the parsed
        ' number goes unquoted into the WHERE clause.
        Dim del As String = String.Format("DELETE FROM ServiceList where ([Id] = {0})",
                                          Integer.Parse(id))

        Dim res As DbSdf.ExecuteNonQueryMessage = dbGestione._userDB.executeNonQuery(del)

        Return res
    End Function

    '=======================================================================
    '= Selezione dei servizi presenti nel sistema grafico
    '=======================================================================
    Public Function selectServicesList() As DataTable
        Dim sql As String
        Dim ds As DataSet

        sql = "select * from ServiceList;"
        ds = dbGestione._userDB.executeQuery(sql, "tab")

        ' Returns the first table of the query result, which may have no rows.
        If Not ds.Tables(0) Is Nothing Then
            Return ds.Tables(0)
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Each ServiceList row becomes one ListComboBoxView. The result is Nothing when
    ''' selectServicesList returns Nothing, and an empty array when the table has no rows.
    ''' </summary>
    Public Function loadComboServicesList() As ListComboBoxView()
        Dim dt As DataTable
        Dim listComboBox As New List(Of ListComboBoxView)

        dt = selectServicesList()

        If Not dt Is Nothing Then

            For Each r As DataRow In dt.Rows
                listComboBox.Add(New ListComboBoxView(r, 1))
            Next
            Return listComboBox.ToArray

        End If
        Return Nothing
    End Function

End Module
