' Builds and runs SQL against ShareData.dbGestione._userDB for range-time rules, rule-to-class
' links, card trace logs, cards, user-card links and device resources. Inserts and updates go
' through the library's SqlScript object: getInfoTableForSqlScript, then
' loadDataIntoTableForGenericSqlCommand with the table's column names and a value array in the
' same order, then a check that the script was built, then executeNonQuery. Reads and deletes
' format SQL text directly. Text values placed inside quotes pass through sqlValue, and values
' placed unquoted are first checked with isSqlNumber or are numeric types. Most readers return
' Nothing when the query yields no data set or no first table.
Imports ManagementDbFile

Module ShareSql


#Region "Manager Rules Range time Form"


    ''' <summary>
    ''' Picks the lowest unused rule id, writes it into data(0) of the caller's array, then inserts
    ''' the whole array as one RangeTime row. Returns True only when the insert script was built and
    ''' executed with executeNonQueryOk.
    ''' </summary>
    Public Function addData_Form_RangeTime(ByRef data As String()) As Boolean
        ' The rows arrive sorted by Id ascending, and the id search below depends on that order.
        Dim dtRule = extData_Form_rangeTime()
        Dim idRule = 0

        With dtRule.Tables(0)
            If Not dtRule.Tables(0) Is Nothing Then
                ' Walks the sorted ids while they match 0, 1, 2 and so on, and stops at the first
                ' gap. For ids 0, 1, 3, idRule goes 0 to 1 to 2, the row with 3 does not equal
                ' "2", and the id is 2. For ids 0, 1, 2 it is 3, and for an empty table it is 0.
                For i = 0 To .Rows.Count - 1
                    Dim row = .Rows(i)
                    ' The comparison is made on text, so each stored Id must print exactly as the
                    ' integer does.
                    If row(0).ToString.Equals(idRule.ToString) Then
                        idRule = idRule + 1
                    Else
                        ' Setting the counter past the end ends the For loop at the first gap, so
                        ' later rows cannot move idRule.
                        i = .Rows.Count ' notExistRule
                    End If
                Next
            End If
        End With

        'add idRule at firt position array hashTable Rule
        data(0) = idRule


        ' add the rule 
        With ShareData.dbGestione._userDB
            Dim sqlSr = .getInfoTableForSqlScript("RangeTime", Nothing)
            Dim columnsName = GestioneDb.Table_RangeTime._AllColumnsName
            Dim loadDataMsg = sqlSr.loadDataIntoTableForGenericSqlCommand(columnsName, data, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)


            ' insert command
            If sqlSr.sqlInsertScript = SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then
                Dim execMsg = ShareData.dbGestione._userDB.executeNonQuery(sqlSr.SqlScript)
                If execMsg = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                    Return True
                End If
            End If

            Return False
        End With

    End Function

    ''' <summary>
    ''' Same SqlScript flow as the add, but builds an update script from the full value array.
    ''' Returns True only when the script was built and the execution reported executeNonQueryOk.
    ''' </summary>
    Public Function updateData_Form_RangeTime(ByRef data As String()) As Boolean
        With ShareData.dbGestione._userDB
            Dim sqlSr = .getInfoTableForSqlScript("RangeTime", Nothing)
            Dim columnsName = GestioneDb.Table_RangeTime._AllColumnsName
            Dim loadDataMsg = sqlSr.loadDataIntoTableForGenericSqlCommand(columnsName, data, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)

            ' update command
            If sqlSr.sqlUpdateScript = SqlScript.SqlUpdateScriptMessage.SqlScriptUpdateCompleted Then
                Dim execMsg = ShareData.dbGestione._userDB.executeNonQuery(sqlSr.SqlScript)
                If execMsg = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                    Return True
                End If
            End If

            Return False
        End With
    End Function

    'chek if exist service for calendar
    Public Function checkForRemove(ByRef idRT As String) As String()
        Dim sqlCmd = "SELECT ClassList.description FROM RRRelations INNER JOIN ClassList ON RRRelations.IdCL = ClassList.Id"
        sqlCmd = sqlCmd & String.Format(" WHERE (RRRelations.IdRT = '{0}')", sqlValue(idRT))

        Dim dsData = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "table")
        If Not dsData Is Nothing Then
            Dim dtData As DataTable = Nothing

            With dsData
                If Not .Tables(0) Is Nothing Then
                    dtData = .Tables(0)
                    Dim result As New List(Of String)
                    If dtData.Rows.Count = 0 Then
                        Return Nothing
                    Else
                        For Each row As DataRow In dtData.Rows
                            ' Only the first selected column, ClassList.description, is kept for
                            ' each linked class.
                            result.Add(row(0))
                        Next
                        Return result.ToArray
                    End If
                End If
            End With
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes the RangeTime row with this Id. This does not touch RRRelations rows that point to
    ''' it, and checkForRemove is the method that lists those links.
    ''' </summary>
    Public Function removeData_Form_RangeTime(ByRef idRT As String) As Boolean
        Dim sqlCmd As String = String.Format("DELETE FROM RangeTime WHERE (Id = '{0}')", sqlValue(idRT))
        Dim resultMsg = ShareData.dbGestione._userDB.executeNonQuery(sqlCmd)

        If resultMsg = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then

            Return True
        End If
        Return False
    End Function

    Public Function extData_Form_rangeTime() As DataSet
        ' The ascending order is required by the id-gap search in addData_Form_RangeTime.
        Dim sqlCmd As String = String.Format("select * from {0} order by Id asc;", "RangeTime")
        Dim dsData As DataSet = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "table")
        Return dsData
    End Function

#End Region

#Region "UserCardControl_TB"
    'this function return information for card list build by user, option selected class "idCL"
    Public Function checkBetweenClassUser(ByRef idCL As String) As DataTable
        Dim sqlCmd As String

        sqlCmd = "SELECT UserList.Name, UserList.Surname, UserList.Email FROM ClassList INNER JOIN "
        sqlCmd = sqlCmd & "CLCLRelations ON ClassList.Id = CLCLRelations.IdClassList INNER JOIN CardList ON CLCLRelations.IdCL = CardList.Id INNER JOIN "
        sqlCmd = sqlCmd & "UserCardRelations ON CardList.Id = UserCardRelations.IdCL INNER JOIN UserList ON UserCardRelations.IdUL = UserList.Id "
        sqlCmd = sqlCmd & "WHERE (ClassList.Id = '" & sqlValue(idCL) & "')"

        Dim dsData = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "ww")
        If dsData Is Nothing OrElse dsData.Tables(0) Is Nothing Then
            Return Nothing
        End If

        Return dsData.Tables(0)

    End Function

    ''' <summary>
    ''' Returns the UserList row with this Id. The first row is read without checking the row count,
    ''' so the id must exist.
    ''' </summary>
    Public Function extData_Form_userList(ByRef idUser As String) As DataRow
        Dim sqlCmd As String = String.Format("select * from {0} where ", "UserList")
        sqlCmd = sqlCmd & String.Format("{0} = '{1}';", "Id", sqlValue(idUser))

        Dim dsData = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "table")

        If dsData Is Nothing OrElse dsData.Tables(0) Is Nothing Then
            Return Nothing
        End If

        Return dsData.Tables(0).Rows(0)
    End Function


    ''' <summary>
    ''' Lists the services of the classes tied to card idCard, with the CLCLRelations credit and
    ''' sector data. Resources is joined twice, once as itself on IdSt and once as Res on IdEnd, so
    ''' that each row carries both a start value (VCStart) and a stop value (VCStop). Both joins
    ''' keep only entries whose KeyData is 'id_UService'.
    ''' </summary>
    Public Function selectListServicesAndCreditByIdCard(ByVal idCard As String) As DataSet
        ' information for Grid user card list
        Dim sqlCmd1 As String

        sqlCmd1 = "SELECT ServiceClassRelations.IdService, ServiceClassRelations.IdClass, ClassList.description, "
        sqlCmd1 = sqlCmd1 & "ServiceList.Name, ServiceList.Description AS Desciption, CLCLRelations.CreditValue, CLCLRelations.CheckSector, "
        sqlCmd1 = sqlCmd1 & "CLCLRelations.IdSt, CLCLRelations.IdEnd, Resources.ValueData AS VCStart, Res.ValueData AS VCStop "
        sqlCmd1 = sqlCmd1 & "FROM Resources INNER JOIN CLCLRelations ON Resources.Id_reader = CLCLRelations.IdSt INNER JOIN "
        sqlCmd1 = sqlCmd1 & "Resources AS Res ON CLCLRelations.IdEnd = Res.Id_reader INNER JOIN "
        sqlCmd1 = sqlCmd1 & "ClassList ON CLCLRelations.IdClassList = ClassList.Id INNER JOIN "
        sqlCmd1 = sqlCmd1 & "ServiceClassRelations ON ClassList.Id = ServiceClassRelations.IdClass INNER JOIN "
        sqlCmd1 = sqlCmd1 & "ServiceList ON ServiceClassRelations.IdService = ServiceList.Id "
        sqlCmd1 = sqlCmd1 & String.Format("WHERE (Resources.KeyData = 'id_UService') AND (Res.KeyData = 'id_UService') and (CLCLRelations.IdCL = '{0}') order by ServiceList.Id", sqlValue(idCard))

        Dim dsData1 = ShareData.dbGestione._userDB.executeQuery(sqlCmd1, "table")

        Return dsData1
    End Function

#End Region

#Region "newRulesList"

    ''' <summary>
    ''' Returns the RangeTime rules linked through RRRelations to class id. After formatting, the
    ''' text reads SELECT RangeTime.* FROM RRRelations INNER JOIN RangeTime ON RRRelations.IdRT =
    ''' RangeTime.Id INNER JOIN ClassList ON RRRelations.IdCL=ClassList.Id where ClassList.Id =
    ''' '&lt;id&gt;';
    ''' </summary>
    Public Function extData_Form_newRulesList(ByRef id As String) As DataSet
        Dim wth = "RangeTime.*"

        Dim table1 = "RRRelations"
        Dim table2 = "RangeTime"
        Dim col_CmpTable1 = "RRRelations.IdRT"
        Dim col_CmpTable2 = "RangeTime.Id"

        Dim table3 = "ClassList"
        Dim col_CmpTable3 = "ClassList.Id"
        Dim col_CnpTable4 = String.Format("{0}.{1}", table1, "IdCL")

        ' Placeholder {7}, ClassList.Id, appears twice: once in the join condition and once as the
        ' filtered column.
        Dim sqlPart2 = "SELECT {0} FROM {1} INNER JOIN {2} ON {3} = {4} INNER JOIN {5} ON {6}={7} where {7} = '{8}';"
        Dim sqlCmd = String.Format(sqlPart2, wth, table1, table2, col_CmpTable1, col_CmpTable2, table3, col_CnpTable4, col_CmpTable3, sqlValue(id))

        Dim dsData = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "table")
        Return dsData
    End Function

    ''' <summary>
    ''' Returns the first ServiceList.Id linked to the class idCalendar through
    ''' ServiceClassRelations. It returns -1 when the argument is not a whole number, when no data
    ''' set comes back or when nothing matches.
    ''' </summary>
    Public Function exReaderData_Form_newRulesList(ByRef idCalendar As String) As Integer
        ' The id is placed in the SQL without quotes, so only text that parses as a Long may go
        ' through.
        If Not isSqlNumber(idCalendar) Then
            Return -1
        End If

        Dim sqlCmd As String = String.Format("SELECT ServiceList.Id FROM ServiceList INNER JOIN ServiceClassRelations ON ServiceList.Id = ServiceClassRelations.IdService WHERE(IdClass = {0})", idCalendar)
        Dim dsData As DataSet = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "table")

        If Not dsData Is Nothing AndAlso Not dsData.Tables(0) Is Nothing Then
            If Not dsData.Tables(0).Rows.Count = 0 Then
                Return Integer.Parse(dsData.Tables(0).Rows(0).Item(0).ToString)
            Else
                Return -1
            End If
        End If

        Return -1
    End Function

    ''' <summary>
    ''' Inserts one RRRelations row [idClass, rT] for each entry of refRT, reusing one SqlScript
    ''' object and one two-slot array. An empty refRT returns True without inserting anything.
    ''' </summary>
    Public Function add_AssociationRulesRangeTime(ByRef idClass As String, ByRef refRT As String()) As Boolean
        With ShareData.dbGestione._userDB
            Dim sqlSr = .getInfoTableForSqlScript("RRRelations", Nothing)
            Dim columnsName = GestioneDb.Table_RRRelations._AllColumnsName
            Dim dataTable As String()

            dataTable = New String(1) {}
            dataTable(0) = idClass
            dataTable(1) = ""

            For Each rT In refRT
                dataTable(1) = rT
                ' Only slot 1 changes on each pass, so slot 0 keeps idClass for every row.
                Dim loadDataMsg = sqlSr.loadDataIntoTableForGenericSqlCommand(columnsName, dataTable, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)
                ' insert command
                If sqlSr.sqlInsertScript = SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then
                    Dim execMsg = ShareData.dbGestione._userDB.executeNonQuery(sqlSr.SqlScript)
                    ' The first failed execution returns False. Rows inserted before it stay in
                    ' the table, because nothing here undoes them. A row whose script is not built
                    ' is skipped, and the loop goes on.
                    If execMsg <> DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                        Return False
                    End If
                End If
            Next

            Return True

        End With

    End Function

    ''' <summary>
    ''' Deletes every RRRelations link of class id. This lets the link set be rebuilt with
    ''' add_AssociationRulesRangeTime. The statement is sent through executeQuery, and its DataSet
    ''' is returned as it comes.
    ''' </summary>
    Public Function remove_AssociationRulesRangeTime(ByRef id As String) As DataSet
        Dim sqlCmd As String = String.Format("delete from {0} where {1} = '{2}';", "RRRelations", "IdCL", sqlValue(id))
        Dim dsData As DataSet = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "table")
        Return dsData
    End Function

#End Region

#Region "TraceCard"

    ''' <summary>
    ''' Writes one LoggerCard row from logCard, then one OperationCard row for each row of
    ''' dataTraceCard. Each row's values are taken in column order by getAllValueFromRow. It returns
    ''' False at the first failed execution, and rows already written stay in place.
    ''' </summary>
    Public Function addNewTraceCard(ByRef logCard As String(), ByRef dataTraceCard As DataTable) As Boolean
        With ShareData.dbGestione._userDB
            ' LoggerCard
            Dim sqlSr = .getInfoTableForSqlScript("LoggerCard", Nothing)
            Dim columnsName = GestioneDb.Table_LoggerCard._AllColumnsName
            Dim loadDataMsg = sqlSr.loadDataIntoTableForGenericSqlCommand(columnsName, logCard, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)
            ' insert command
            If sqlSr.sqlInsertScript = SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then
                Dim execMsg = ShareData.dbGestione._userDB.executeNonQuery(sqlSr.SqlScript)
                If execMsg <> DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                    Return False
                End If
            End If

            ' Operation Traced
            sqlSr = ShareData.dbGestione._userDB.getInfoTableForSqlScript("OperationCard", Nothing)
            columnsName = GestioneDb.Table_OperationCard._AllColumnsName
            For Each row As DataRow In dataTraceCard.Rows
                Dim data = DataUtility.ExtractData.getAllValueFromRow(row)
                loadDataMsg = sqlSr.loadDataIntoTableForGenericSqlCommand(columnsName, data, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)
                ' insert command
                If sqlSr.sqlInsertScript = SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then
                    Dim execMsg = ShareData.dbGestione._userDB.executeNonQuery(sqlSr.SqlScript)
                    If execMsg <> DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
                        Return False
                    End If
                End If
            Next

            Return True
        End With

    End Function

    ''' <summary>
    ''' Returns every LoggerCard row whose IdCL equals the given card id.
    ''' </summary>
    Public Function getTraceCard(ByRef idCard As String) As DataSet
        Dim sqlCmd As String = String.Format("SELECT * FROM LoggerCard WHERE (IdCL = '{0}')", sqlValue(idCard))
        Dim dsData As DataSet = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "table")
        Return dsData
    End Function

    ''' <summary>
    ''' Le card che hanno operazioni registrate in LoggerCard.
    ''' </summary>
    Public Function getAllTraceCard() As DataSet
        Dim sqlCmd As String = "SELECT DISTINCT IdCL FROM LoggerCard ORDER BY IdCL"
        Dim dsData As DataSet = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "table")
        Return dsData
    End Function

    Public Function getOperationCard(ByRef iDOperation As String) As DataSet
        ' The argument is matched against LoggerCard.IdCL, so it is a card id. Each operation is
        ' found by joining OperationCard.idOperation to LoggerCard.iDOperationValue.
        Dim sqlCmd As String = String.Format("SELECT OperationType, iDOperationValue, OperationTime FROM OperationCard INNER JOIN LoggerCard ON OperationCard.idOperation = LoggerCard.iDOperationValue WHERE (LoggerCard.IdCL = '{0}')", sqlValue(iDOperation))
        Dim dsData As DataSet = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "table")
        Return dsData
    End Function

    ''' <summary>
    ''' Deletes a card's operations and then its log rows, in that order. The first delete finds the
    ''' operations through the card's LoggerCard rows, so deleting the log rows first would leave
    ''' those operations unreachable. Only the result of the second delete is returned.
    ''' </summary>
    Public Function removeLoggerCard(ByRef iDOperation As String) As DbSdf.ExecuteNonQueryMessage
        Dim sqlCmd As String = String.Format("DELETE FROM OperationCard WHERE idOperation IN (SELECT iDOperationValue FROM LoggerCard WHERE(IdCL = '{0}'))", sqlValue(iDOperation))
        ShareData.dbGestione._userDB.executeNonQuery(sqlCmd)

        sqlCmd = String.Format("delete from LoggerCard where IdCL = '{0}'", sqlValue(iDOperation))
        Return ShareData.dbGestione._userDB.executeNonQuery(sqlCmd)
    End Function

    ''' <summary>
    ''' Returns "nservice - description" for reader idDev. For example, nservice "R1" and
    ''' description "Gate" give "R1 - Gate".
    ''' </summary>
    Public Function getDescriptionDataFromId(ByRef idDev As String) As String
        ' idDev is joined into the SQL without quotes, so any text that is not a whole number
        ' returns Nothing before a query is run.
        If Not isSqlNumber(idDev) Then
            Return Nothing
        End If

        Dim sqlCmd As String = "select nservice, description from ReaderList where Id= " & idDev & ";"
        Dim dsData = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "table")

        If Not dsData Is Nothing AndAlso Not dsData.Tables(0) Is Nothing Then
            If dsData.Tables(0).Rows.Count > 0 Then
                ' A first column that is not a String, such as DBNull, gives Nothing instead of a
                ' formatted text.
                If TypeOf dsData.Tables(0).Rows(0)(0) Is String Then
                    Return String.Format("{0} - {1}", dsData.Tables(0).Rows(0)(0), dsData.Tables(0).Rows(0).ItemArray(1))
                End If
                Return Nothing
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns every OperationCard row for one operation id. This is the detail view behind the
    ''' summary rows of getOperationCard.
    ''' </summary>
    Public Function getOperationDetailed(ByRef idOp As String) As DataSet
        Dim sqlCmd As String = String.Format("select * from OperationCard where idOperation = '{0}';", sqlValue(idOp))
        Dim dsData = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "")

        Return dsData
    End Function

#End Region

    ''' <summary>
    ''' Inserts a CardList row, with cardData ordered like
    ''' SqlTBCardList.Table_CardList._AllColumnsName. It returns the executeNonQuery message. If the
    ''' insert script is not built, no SQL runs and result keeps the enum's default value.
    ''' </summary>
    Public Function addNewCard(ByRef cardData As String()) As DbSdf.ExecuteNonQueryMessage
        ' CardList
        Dim result As DbSdf.ExecuteNonQueryMessage

        With ShareData.dbGestione._userDB
            Dim sqlSr = .getInfoTableForSqlScript("CardList", Nothing)
            Dim columnsName = SqlTBCardList.Table_CardList._AllColumnsName
            sqlSr.loadDataIntoTableForGenericSqlCommand(columnsName, cardData, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)

            ' insert command
            If sqlSr.sqlInsertScript = SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then
                Dim execMsg = ShareData.dbGestione._userDB.executeNonQuery(sqlSr.SqlScript)
                result = execMsg
            Else
            End If
        End With
        Return result

    End Function


    ''' <summary>
    ''' Updates a CardList row from cardData in column order. The result is True only on
    ''' executeNonQueryOk, and stays False when the update script is not built.
    ''' </summary>
    Public Function updateCard(ByRef cardData As String()) As Boolean
        ' CardList
        Dim result As Boolean
        With ShareData.dbGestione._userDB
            Dim sqlSr = .getInfoTableForSqlScript("CardList", Nothing)
            Dim columnsName = SqlTBCardList.Table_CardList._AllColumnsName
            sqlSr.loadDataIntoTableForGenericSqlCommand(columnsName, cardData, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)

            ' update command
            If sqlSr.sqlUpdateScript = SqlScript.SqlUpdateScriptMessage.SqlScriptUpdateCompleted Then
                Dim execMsg = ShareData.dbGestione._userDB.executeNonQuery(sqlSr.SqlScript)
                result = (execMsg = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk)
            Else
            End If
        End With
        Return result

    End Function

    ''' <summary>
    ''' Deletes the CardList row with this Id and returns the database message. Links in
    ''' UserCardRelations are removed separately by removeRelationUserCard.
    ''' </summary>
    Public Function removeCard(ByRef idCard As String) As DbSdf.ExecuteNonQueryMessage
        Dim sqlCmd As String = String.Format("delete from {0} where {1} = '{2}';", "CardList", "Id", sqlValue(idCard))
        Dim result As DbSdf.ExecuteNonQueryMessage = ShareData.dbGestione._userDB.executeNonQuery(sqlCmd)

        Return result
    End Function


    ''' <summary>
    ''' Links a user to a card in UserCardRelations and returns the insert's message, or the enum's
    ''' default value when the script is not built.
    ''' </summary>
    Public Function addNewRelationUserCard(ByRef idUser As String, ByRef idCard As String) As DbSdf.ExecuteNonQueryMessage
        ' UserCardRelations
        Dim result As DbSdf.ExecuteNonQueryMessage

        With ShareData.dbGestione._userDB
            Dim sqlSr = .getInfoTableForSqlScript("UserCardRelations", Nothing)
            Dim columnsName = GestioneDb.Table_UserCardRelations._AllColumnsName
            ' The link time is stored as text in the current culture's date and time format.
            Dim dateVal = DateAndTime.Now.ToString
            ' The array is sized to the table's column count. The six assignments below need at
            ' least six columns, and any column after the sixth stays Nothing.
            Dim data(columnsName.Length - 1) As String

            data(0) = idUser
            data(1) = idCard
            data(2) = dateVal
            data(3) = ""
            data(4) = "start"
            data(5) = ""

            sqlSr.loadDataIntoTableForGenericSqlCommand(columnsName, data, ManagementDbFile.SqlScript.LoadDataOption.LoadAuto)

            ' insert command
            If sqlSr.sqlInsertScript = SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then
                Dim execMsg = ShareData.dbGestione._userDB.executeNonQuery(sqlSr.SqlScript)
                result = execMsg
            Else
            End If
        End With

        Return result
    End Function


    Public Function removeRelationUserCard(ByRef idCard As String) As DbSdf.ExecuteNonQueryMessage
        Dim sqlCmd As String = String.Format("DELETE FROM UserCardRelations WHERE ([IdCL] = '{0}');", sqlValue(idCard))
        Dim result As DbSdf.ExecuteNonQueryMessage = ShareData.dbGestione._userDB.executeNonQuery(sqlCmd)

        Return result
    End Function

#Region "Class Card User"
    ''' <summary>
    ''' Writes the same six values as addNewRelationUserCard (user, card, current time, empty,
    ''' "start", empty) as a plain INSERT without column names. This works only while the table's
    ''' column order matches those values. Returns True only on executeNonQueryOk.
    ''' </summary>
    Public Function newRelations(ByRef IdUL As String, ByRef IdCL As String) As Boolean
        Dim dated = DateAndTime.Now.ToString
        Dim sqlCmd As String = String.Format("INSERT INTO UserCardRelations VALUES('{0}', '{1}', '{2}', '', 'start', '')", sqlValue(IdUL), sqlValue(IdCL), sqlValue(dated))
        Dim result As DbSdf.ExecuteNonQueryMessage = ShareData.dbGestione._userDB.executeNonQuery(sqlCmd)

        If result = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns the first CardList row with this Id, or Nothing when no data set, no table or no row
    ''' comes back.
    ''' </summary>
    Public Function checkCardId(ByRef idCard As String) As DataRow
        Dim sqlCmd As String = String.Format("select * from CardList where [Id] = '{0}';", sqlValue(idCard))
        Dim dsData As DataSet = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "tb")
        If dsData Is Nothing Then
            Return Nothing
        End If
        If dsData.Tables(0) Is Nothing Then
            Return Nothing
        End If
        If dsData.Tables(0).Rows.Count > 0 Then
            Return dsData.Tables(0).Rows(0)
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first UserList row with this Id, or Nothing when no data set, no table or no row
    ''' comes back.
    ''' </summary>
    Public Function checkUserId(ByRef idUser As String) As DataRow
        Dim sqlCmd As String = String.Format("select * from UserList where [Id] = '{0}';", sqlValue(idUser))
        Dim dsData As DataSet = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "tb")
        If dsData Is Nothing Then
            Return Nothing
        End If
        If dsData.Tables(0) Is Nothing Then
            Return Nothing
        End If
        If dsData.Tables(0).Rows.Count > 0 Then
            Return dsData.Tables(0).Rows(0)
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Marks the user as not removed by writing the text 'false' into the removed column. The
    ''' execution message is not looked at.
    ''' </summary>
    Public Sub enableUser(ByRef idUser As String)
        Dim sqlCmd As String = String.Format("update UserList set removed = 'false' where [Id] = '{0}';", sqlValue(idUser))
        Dim result As DbSdf.ExecuteNonQueryMessage = ShareData.dbGestione._userDB.executeNonQuery(sqlCmd)
    End Sub

    ''' <summary>
    ''' Returns the IdUL of the first user linked to card idCard whose Removed value is 'False'. The
    ''' IdUL column must hold text for DirectCast to String to work. Nothing comes back when no
    ''' linked user matches.
    ''' </summary>
    Public Function getUserByCard(ByRef idCard As String) As String
        Dim sqlCmd As String = String.Format("Select UserCardRelations.IdUL, UserList.Removed FROM UserList INNER JOIN UserCardRelations ON UserList.Id = UserCardRelations.IdUL where [IdCL] = '{0}' and UserList.Removed = 'False';", sqlValue(idCard))
        Dim dsData As DataSet = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "tb")
        If dsData Is Nothing Then
            Return Nothing
        End If

        If dsData.Tables(0) Is Nothing Then
            Return False
        End If

        If dsData.Tables(0).Rows.Count > 0 Then
            Return DirectCast(dsData.Tables(0).Rows(0).Item(0), String)
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns True when no UserList row has this CF, which means the value is still free. It
    ''' returns False when a row matches and also when no data set comes back.
    ''' </summary>
    Public Function checkCF(ByRef cf As String) As Boolean
        Dim sqlCmd As String = "select CF from UserList where [CF] = '" & sqlValue(cf) & "';"
        Dim dsData As DataSet = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "tb")
        If Not dsData Is Nothing Then
            If dsData.Tables(0).Rows.Count = 0 Then
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' An empty table means that no user holds a card of class idClass. Nothing comes back only
    ''' when no data set or no table is returned.
    ''' </summary>
    Public Function isEmptyDataClass(ByRef idClass As String) As DataTable
        ' Users are linked here through UserList.Id. = ANY keeps cards
        ' whose ClassId equals idClass.
        Dim sqlCmd As String = String.Format("SELECT UserList.Name, UserList.Surname FROM CardList INNER JOIN UserCardRelations ON CardList.Id = UserCardRelations.IdCL INNER JOIN UserList ON UserCardRelations.IdUL = UserList.Id WHERE(CardList.Id = ANY (SELECT Id FROM CardList WHERE(ClassId = '{0}')))", sqlValue(idClass))
        Dim dsData As DataSet = ShareData.dbGestione._userDB.executeQuery(sqlCmd, "tb")

        If dsData Is Nothing Then
            Return Nothing
        End If
        If dsData.Tables(0) Is Nothing Then
            Return Nothing
        End If

        Return dsData.Tables(0)
    End Function

#End Region


#Region "DEVICE RESOURCES"
    ''' <summary>
    ''' Inserts one Resources row for each key and value pair of device idDev, all with the same
    ''' TypeData. valueR needs at least as many entries as keyR. The id_resource is the MD5 of
    ''' idDev, key and value joined as text: device 5, key "a" and value "b" hash "5ab".
    ''' </summary>
    Public Function addData_DeviceResources(ByRef idDev As UInt16, ByRef keyR As String(), ByRef type As String, ByRef valueR As String()) As DbSdf.ExecuteNonQueryMessage
        Dim pos As Integer = 0
        Dim hashTable As String
        Dim result As DbSdf.ExecuteNonQueryMessage

        While pos < keyR.Length
            hashTable = DataUtility.GenerateData.getMD5(idDev.ToString & keyR(pos) & valueR(pos))
            ' id_reader goes in without quotes. Because idDev is a UInt16, only digits can reach
            ' the SQL.
            Dim cmd = String.Format("insert into Resources([id_reader], [id_resource], [KeyData], [TypeData], [ValueData]) values({0},'{1}','{2}','{3}','{4}');", idDev, sqlValue(hashTable), sqlValue(keyR(pos)), sqlValue(type), sqlValue(valueR(pos)))
            result = ShareData.dbGestione._userDB.executeNonQuery(cmd)

            pos = pos + 1
        End While

        ' Only the last insert's message is returned, so an earlier failure is hidden by a later
        ' success. An empty keyR runs nothing and returns the enum's default value.
        Return result
    End Function

    ''' <summary>
    ''' Sets ValueData for every Resources row of reader idDev whose KeyData equals idResource. It
    ''' matches on the key name, not on the id_resource hash.
    ''' </summary>
    Public Function updateData_DeviceResources(ByRef idDev As UInt16, ByRef idResource As String, ByRef valueR As String) As DbSdf.ExecuteNonQueryMessage
        Dim cmd = String.Format("UPDATE Resources SET ValueData = '{0}' WHERE (KeyData = '{1}' and Id_Reader = {2})", sqlValue(valueR), sqlValue(idResource), idDev)
        Dim result As DbSdf.ExecuteNonQueryMessage = ShareData.dbGestione._userDB.executeNonQuery(cmd)
        Return result
    End Function

#End Region

    ' doubles the quotes of a value placed inside a quoted sql text
    Private Function sqlValue(ByVal value As String) As String
        If value Is Nothing Then
            Return Nothing
        End If
        ' For example, O'Brien becomes O''Brien, which SQL reads back as O'Brien inside the
        ' quotes.
        Return value.Replace("'", "''")
    End Function

    ' true when the value is a plain number that can be placed unquoted in sql
    Private Function isSqlNumber(ByVal value As String) As Boolean
        Dim number As Long
        ' With the default integer parsing, "-3" and " 42 " pass, while "3.5", an empty text and
        ' Nothing fail.
        Return Long.TryParse(value, number)
    End Function

End Module
