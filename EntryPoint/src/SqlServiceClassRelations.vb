''' <summary>
''' Maintains the ServiceClassRelations table, which links ClassList rows to ServiceList rows, and
''' queries across these links. Text ids are embedded as quoted literals with single quotes doubled,
''' while ids compared as numbers go through Integer.Parse. Every write reports success as a Boolean
''' that is True only for executeNonQueryOk, and the two selects return Nothing instead of an empty
''' table.
''' </summary>
Module SqlServiceClassRelations

    Public Function newSerClassRelations(ByRef idClass As String,
                                         ByRef idService As String) As Boolean

        ' Values are inserted in table column order, class id first and then service id; doubling
        ' quotes keeps an input such as a'b inside one literal.
        Dim sql As String = String.Format("INSERT INTO ServiceClassRelations VALUES('{0}', '{1}')",
                                          Replace(idClass, "'", "''"),
                                          Replace(idService, "'", "''"))

        Dim res As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = dbGestione._userDB.executeNonQuery(sql)

        Return (res = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk)

    End Function

    Public Function updateSerClassRelations(ByRef idClass As String,
                                            ByRef idService As String) As Boolean

        ' Sets the service on every row of the given class, so a class linked more than once ends
        ' with all its links pointing to the same service.
        Dim sql As String = String.Format("update ServiceClassRelations set IdService = '{0}' where IdClass = '{1}'",
                                          Replace(idService, "'", "''"),
                                          Replace(idClass, "'", "''"))

        Dim res As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = dbGestione._userDB.executeNonQuery(sql)

        Return (res = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk)

    End Function

    Public Function removeSerClassRelations(ByRef idClass As String) As Boolean
        ' Deletes every link of the class; idClass must parse as an Integer or Integer.Parse
        ' throws.
        Dim del As String = String.Format("DELETE FROM ServiceClassRelations WHERE ([IdClass] = {0});",
                                          Integer.Parse(idClass))

        Dim res As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = dbGestione._userDB.executeNonQuery(del)

        Return res = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk
    End Function

    Public Function checkBetweenServiceClass(ByRef idService As String) As DataTable

        Dim sql As String
        Dim ds As DataSet

        ' Lists the descriptions of the classes linked to the service; returns Nothing when there
        ' are none, so Nothing means the service is not used by any class.
        sql = "SELECT ClassList.description FROM ServiceClassRelations INNER JOIN "
        sql += String.Format("ClassList ON ServiceClassRelations.IdClass = ClassList.Id WHERE(ServiceClassRelations.IdService = {0})",
                             Integer.Parse(idService))
        ds = dbGestione._userDB.executeQuery(sql, "tb")

        If Not ds Is Nothing Then
            If ds.Tables(0).Rows.Count > 0 Then
                Return ds.Tables(0)
            End If
        End If

        Return Nothing

    End Function

#Region " Visualizzazione sulla tabella "
    Public Function selectClassByService() As DataTable
        Dim sql As String
        Dim ds As DataSet

        ' Builds one row per link with service and class data side by side, ordered by service id;
        ' the two Id columns are told apart by the alias IdCls.
        sql = "SELECT ServiceList.Id, ClassList.Id AS IdCls, ClassList.description, ServiceList.Name, ServiceList.Description AS Descrizione, ClassList.overbooking "
        sql += "FROM ServiceClassRelations INNER JOIN ServiceList ON ServiceClassRelations.IdService = ServiceList.Id INNER JOIN "
        sql += "ClassList ON ServiceClassRelations.IdClass = ClassList.Id ORDER BY ServiceList.Id ASC"
        ds = dbGestione._userDB.executeQuery(sql, "table")

        If Not ds Is Nothing Then
            If Not ds.Tables(0) Is Nothing Then
                ' An empty result is returned as Nothing, so callers need only one check for "no
                ' links".
                If ds.Tables(0).Rows.Count = 0 Then Return Nothing Else Return ds.Tables(0)
            End If
        End If

        Return Nothing
    End Function
#End Region

End Module
