''' <summary>
''' Maintains the ServiceReaderRelations table, which links services to readers, and lists the
''' readers of a service. Two functions here share their names and parameter types with functions in
''' SqlServiceClassRelations, so unqualified calls to those names are ambiguous and must be
''' qualified with the module name. updateReaderService replaces a reader's links in two statements,
''' a delete and then an insert. loadComboReaderListByService builds combo items from the rows
''' returned by checkBetweenServiceReader.
''' </summary>
Module SqlServiceReaderRelations

#Region " Conservazione dei dati "
    Public Function newSerReaderRelations(ByRef idService As String, ByRef idReader As String) As Boolean

        ' Inserts one link with the service id first and the reader id second, each quoted and
        ' with single quotes doubled.
        Dim sql As String = String.Format("INSERT INTO ServiceReaderRelations VALUES('{0}', '{1}')",
                                          Replace(idService, "'", "''"),
                                          Replace(idReader, "'", "''"))

        Dim res As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = dbGestione._userDB.executeNonQuery(sql)

        Return (res = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk)

    End Function

    Public Function updateSerClassRelations(ByRef idService As String, ByRef idReader As String) As Boolean

        ' Moves every row of the reader to the given service; despite the name, it works on
        ' ServiceReaderRelations.
        Dim sql As String = String.Format("update ServiceReaderRelations set IdService = '{0}' where IdReader = '{1}'",
                                          Replace(idService, "'", "''"),
                                          Replace(idReader, "'", "''"))

        Dim res As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = dbGestione._userDB.executeNonQuery(sql)

        Return (res = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk)

    End Function

    ''' <summary>
    ''' The UInt16 parameters limit both ids to 0 to 65535 before any SQL is built.
    ''' </summary>
    Public Function updateReaderService(ByVal idSer As UInt16, ByVal idRead As UInt16) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage

        ' Cancello tutti i dati presenti nella tabella relazioni
        Dim sql As String = String.Format("delete from ServiceReaderRelations where IdReader = {0};", idRead)
        ' Clearing all of the reader's links first means that, once the insert succeeds, the
        ' reader has exactly one service.
        Dim res As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = dbGestione._userDB.executeNonQuery(sql)

        ' Creo il nuovo riferimento da inserire all'interno del database
        sql = String.Format("INSERT INTO ServiceReaderRelations VALUES({0}, '{1}')", idSer, idRead)
        ' This overwrites the delete's result, so the returned value reflects only the insert.
        res = dbGestione._userDB.executeNonQuery(sql)

        Return res

    End Function
#End Region

    Public Function removeSerClassRelations(ByRef idReader As String) As Boolean
        ' Removes every service link of the reader; idReader must parse as an Integer.
        Dim del As String = String.Format("DELETE FROM ServiceReaderRelations WHERE ([IdReader] = {0});",
                                          Integer.Parse(idReader))

        Dim res As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = dbGestione._userDB.executeNonQuery(del)

        Return (res = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk)
    End Function

    Public Function checkBetweenServiceReader(ByVal idService As String) As DataTable
        Dim sql As String
        Dim ds As DataSet

        ' Returns the full ReaderList rows of the readers linked to the service, or Nothing when
        ' none are linked.
        sql = "SELECT ReaderList.* FROM ServiceReaderRelations INNER JOIN "
        sql += String.Format("ReaderList ON ServiceReaderRelations.IdReader = ReaderList.Id WHERE(ServiceReaderRelations.IdService = {0})",
                             Integer.Parse(idService))
        ds = dbGestione._userDB.executeQuery(sql, "tb")

        If Not ds Is Nothing Then
            If ds.Tables(0).Rows.Count > 0 Then
                Return ds.Tables(0)
            End If
        End If

        Return Nothing
    End Function

    Public Function loadComboReaderListByService(ByVal idService As String) As ListComboBoxView()
        Dim dt As DataTable
        Dim listComboBox As New List(Of ListComboBoxView)

        dt = checkBetweenServiceReader(idService)

        ' Because checkBetweenServiceReader returns Nothing for zero rows, this function returns
        ' either Nothing or a non-empty array, never an empty one.
        If Not dt Is Nothing Then

            For Each r As DataRow In dt.Rows
                listComboBox.Add(New ListComboBoxView(r, 1))
            Next
            Return listComboBox.ToArray

        End If
        Return Nothing
    End Function

End Module
