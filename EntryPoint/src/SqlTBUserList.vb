' Handles the UserList table of people and their links to cards. The nested class holds the column
' names, the CREATE TABLE text and a matching DataColumn set, all in the order fixed by
' ColumnsPosition. addNewUser and updateUser pass a value array in that order to a SqlScript from
' DbGestione._userDB, which generates the INSERT or UPDATE. The other functions build their SQL by
' hand with escapeSql. removeUser only flags a user as removed and closes the user's active card,
' and selectUser then hides that user, while removeBruteUser deletes the row outright.
Imports ManagementDbFile

Module SqlTBUserList

    Public Class Table_UserList

        Public Const tableName = "UserList"

        ''' <summary>
        ''' These constants are declared in a different order from the table, with Name before
        ''' Surname, so positions must be taken from allData and ColumnsPosition.
        ''' </summary>
        Public Const id = "Id"
        Public Const cf = "CF"
        Public Const name = "Name"
        Public Const surname = "Surname"
        Public Const sex = "Sex"
        Public Const birthplace = "Birthplace"
        Public Const birthday = "Birthday"
        Public Const residence = "Residence"
        Public Const idCountry = "IdCountry"
        Public Const qualification = "Qualification"
        Public Const occupation = "Occupation"
        Public Const maritalstatus = "MaritalStatus"
        Public Const privacy = "Privacy"
        Public Const mailing = "Mailing"
        Public Const pp = "PP"
        Public Const phone = "Phone"
        Public Const mobilePhone = "MPhone"
        Public Const email = "Email"
        Public Const removed = "Removed"

        ''' <summary>
        ''' Qualified forms such as UserList.Id, for use in joins; not every column has one.
        ''' </summary>
        Public Const nameTWCId = tableName & "." & id
        Public Const nameTWCCF = tableName & "." & cf
        Public Const nameTWCName = tableName & "." & name
        Public Const nameTWCSurname = tableName & "." & surname
        Public Const nameTWCSex = tableName & "." & sex
        Public Const nameTWCBirthplace = tableName & "." & birthplace
        Public Const nameTWCBirthday = tableName & "." & birthday
        Public Const nameTWCResidence = tableName & "." & residence
        Public Const nameTWCPhone = tableName & "." & phone
        Public Const nameTWCMobilePhone = tableName & "." & mobilePhone
        Public Const nameTWCEmail = tableName & "." & email
        Public Const nameTWCRemoved = tableName & "." & removed
        Public Const nameTWAC = tableName & "." & "*"

        ''' <summary>
        ''' Every value array must follow this column order: 19 names, with Surname before Name,
        ''' matching ColumnsPosition and the CREATE TABLE text.
        ''' </summary>
        Private Shared allData() As String = New String() _
                                                      {id, _
                                                       cf, _
                                                       surname, _
                                                       name, _
                                                       sex, _
                                                       birthplace, _
                                                       birthday, _
                                                       residence, _
                                                       idCountry, _
                                                       qualification, _
                                                       occupation, _
                                                       maritalstatus, _
                                                       privacy, _
                                                       mailing, _
                                                       pp, _
                                                       phone, _
                                                       mobilePhone, _
                                                       email, _
                                                       removed}

        ''' <summary>
        ''' Id is a text key of up to 32 characters and Birthday is stored as text of up to 10
        ''' characters. Removed defaults to 0, the value selectUser filters on.
        ''' </summary>
        Private Shared SqlUserList As String = "Create Table UserList" & _
                                                      " (" & _
                                                      id & " nvarchar(32) PRIMARY KEY" & ", " & _
                                                      cf & " nvarchar(32)" & ", " & _
                                                      surname & " nvarchar(20) not null" & ", " & _
                                                      name & " nvarchar(20) not null" & ", " & _
                                                      sex & " bit not null" & ", " & _
                                                      birthplace & " nvarchar(20)" & ", " & _
                                                      birthday & " nvarchar(10)" & ", " & _
                                                      residence & " nvarchar(30)" & ", " & _
                                                      idCountry & " nvarchar(6)" & ", " & _
                                                      qualification & " nvarchar(20)" & ", " & _
                                                      occupation & " nvarchar(20)" & ", " & _
                                                      maritalstatus & " nvarchar(20)" & ", " & _
                                                      privacy & " bit" & ", " & _
                                                      mailing & " bit" & ", " & _
                                                      pp & " bit" & ", " & _
                                                      phone & " nvarchar(20)" & ", " & _
                                                      mobilePhone & " nvarchar(20)" & ", " & _
                                                      email & " nvarchar(40)" & ", " & _
                                                      removed & " bit default 0" & _
                                                      ");"

        ''' <summary>
        ''' Zero-based positions into allData and _AllDataColumn, from id at 0 to Removed at 18.
        ''' </summary>
        Public Enum ColumnsPosition
            id
            cf
            Surname
            Name
            Sex
            Birthplace
            Birthday
            Residence
            IdCountry
            Qualification
            Occupation
            MaritalStatus
            Privacy
            Mailing
            PP
            Phone
            MobilePhone
            Email
            Removed
        End Enum

        Public Shared ReadOnly Property _AllColumnsName() As String()
            Get
                ' Returns a copy of the array, so changes made by callers do not reach allData.
                Return allData.Clone
            End Get
        End Property

        Public Shared ReadOnly Property _SqlUserList() As String
            Get
                Return SqlUserList.Clone
            End Get
        End Property

        Public Shared ReadOnly Property _AllDataColumn() As DataColumn()
            Get
                ' An upper bound of 18 gives 19 slots, one per ColumnsPosition value. Adding a
                ' column means raising this bound as well as extending allData, the enum and the
                ' CREATE TABLE text.
                Dim columns(18) As DataColumn

                ' Each call creates new DataColumn objects, so the array can be added to a fresh
                ' DataTable even if an earlier result already belongs to another table.
                columns(ColumnsPosition.id) = New DataColumn(id)
                columns(ColumnsPosition.cf) = New DataColumn(cf)
                columns(ColumnsPosition.Surname) = New DataColumn(surname)
                columns(ColumnsPosition.Name) = New DataColumn(name)
                columns(ColumnsPosition.Sex) = New DataColumn(sex)
                columns(ColumnsPosition.Birthplace) = New DataColumn(birthplace)
                columns(ColumnsPosition.Birthday) = New DataColumn(birthday)
                columns(ColumnsPosition.Residence) = New DataColumn(residence)
                columns(ColumnsPosition.IdCountry) = New DataColumn(idCountry)
                columns(ColumnsPosition.Qualification) = New DataColumn(qualification)
                columns(ColumnsPosition.Occupation) = New DataColumn(occupation)
                columns(ColumnsPosition.MaritalStatus) = New DataColumn(maritalstatus)
                columns(ColumnsPosition.Privacy) = New DataColumn(privacy)
                columns(ColumnsPosition.Mailing) = New DataColumn(mailing)
                columns(ColumnsPosition.PP) = New DataColumn(pp)
                columns(ColumnsPosition.Phone) = New DataColumn(phone)
                columns(ColumnsPosition.MobilePhone) = New DataColumn(mobilePhone)
                columns(ColumnsPosition.Email) = New DataColumn(email)
                columns(ColumnsPosition.Removed) = New DataColumn(removed)

                Return columns
            End Get
        End Property

    End Class

    'raddoppia gli apici per l'uso in una stringa sql
    Private Function escapeSql(ByVal text As String) As String
        ' Nothing is returned unchanged; otherwise quotes are doubled, so it's becomes it''s and
        ' can sit between SQL quotes.
        If text Is Nothing Then Return Nothing
        Return text.Replace("'", "''")
    End Function

    ''' <summary>
    ''' data must hold one value per column in _AllColumnsName order. Returns executeNonQueryError when
    ''' no insert script could be generated.
    ''' </summary>
    Public Function addNewUser(ByRef data() As String) As DbSdf.ExecuteNonQueryMessage
        'ricavo i nomi delle colonne relative alla tabella UserList
        Dim allColumns() As String = Table_UserList._AllColumnsName

        'Apro l'infotable relativa al database
        Dim infoTableForSql As SqlScript = DbGestione._userDB.getInfoTableForSqlScript(Table_UserList.tableName, Nothing)

        ' The load result is not read; only the insert-script result below decides whether
        ' anything runs.
        infoTableForSql.loadDataIntoTableForGenericSqlCommand(allColumns, data, SqlScript.LoadDataOption.LoadAuto)

        'Genero il codice sql corrispondente
        Dim res2 As SqlScript.SqlInsertScriptMessage = infoTableForSql.sqlInsertScript

        If res2 = SqlScript.SqlInsertScriptMessage.SqlScriptInsertCompleted Then
            ' On success the database's own ExecuteNonQueryMessage is passed back unchanged, so
            ' callers see failures raised during execution.
            Return DbGestione._userDB.executeNonQuery(infoTableForSql.sqlScript)
        End If

        Return DbSdf.ExecuteNonQueryMessage.executeNonQueryError
    End Function

    ''' <summary>
    ''' data must follow the same column order as in addNewUser. Returns executeNonQueryError when no
    ''' update script could be generated.
    ''' </summary>
    Public Function updateUser(ByRef data() As String) As DbSdf.ExecuteNonQueryMessage
        'ricavo i nomi delle colonne relative alla tabella UserList
        Dim allColumns() As String = Table_UserList._AllColumnsName

        'Apro l'infotable relativa al database
        Dim infoTableForSql As SqlScript = DbGestione._userDB.getInfoTableForSqlScript(Table_UserList.tableName, Nothing)

        ' The full row is loaded the same way as in addNewUser, and again only the update-script
        ' result is checked.
        infoTableForSql.loadDataIntoTableForGenericSqlCommand(allColumns, data, SqlScript.LoadDataOption.LoadAuto)

        'Genero il codice sql corrispondente
        Dim res2 As SqlScript.SqlUpdateScriptMessage = infoTableForSql.sqlUpdateScript

        If res2 = SqlScript.SqlUpdateScriptMessage.SqlScriptUpdateCompleted Then
            Return DbGestione._userDB.executeNonQuery(infoTableForSql.sqlScript)
        End If

        Return DbSdf.ExecuteNonQueryMessage.executeNonQueryError
    End Function

    Public Function selectUser() As DataSet
        ' Returns only users whose Removed flag is 0, so users flagged by removeUser disappear
        ' from this list while their rows remain.
        Dim mysql As String = String.Format("select * from {0} where Removed = 0;", Table_UserList.tableName)

        Return DbGestione._userDB.executeQuery(mysql, "table")
    End Function

    Private Function getIdActiveCard(ByVal id As String) As String
        ' An active card is one with StateCard = 0 that is linked to the user through
        ' UserCardRelations; the user id is escaped and quoted.
        Dim str As String = String.Format("Select UserCardRelations.IdCL FROM UserCardRelations INNER JOIN CardList ON UserCardRelations.IdCL = CardList.Id WHERE(CardList.StateCard = 0) AND (UserCardRelations.IdUL = '{0}');", escapeSql(id))
        Dim ds As DataSet = DbGestione._userDB.executeQuery(str, "my")
        If ds IsNot Nothing Then
            If ds.Tables(0) IsNot Nothing Then
                ' If several active cards match, only the first row's IdCL is returned; no match
                ' or no DataSet gives Nothing.
                If ds.Tables(0).Rows.Count > 0 Then
                    'id della card attiva dell'utente correttamente selezionato.
                    Return ds.Tables(0).Rows(0)(0)
                End If
            End If
        End If
        Return Nothing
    End Function

    Public Sub removeUser(ByVal id As String)
        'caso di utente (con scheda attiva)

        Dim str As String = String.Format("update UserList set Removed = 1 where Id = '{0}';", escapeSql(id))

        ' The user row is flagged first; the card lookup below depends only on StateCard, not on
        ' this flag.
        DbGestione._userDB.executeNonQuery(str)

        'selezione della scheda eventualmente attiva
        Dim idActiveCard As String = getIdActiveCard(id)

        ' The card id is read before CardList is updated, because the lookup finds only cards
        ' still in state 0.
        If idActiveCard IsNot Nothing Then
            ' Now().ToString formats the time in the current culture, and the result is written as
            ' a quoted string into StopTime.
            Dim now_ As String = Now().ToString
            str = String.Format("update UserCardRelations set StopDescription = 'UserRemoved', StopTime = '" & now_ & _
                                "' where (IdUL = '{0}') and (IdCL = '{1}');", escapeSql(id), escapeSql(idActiveCard))
            DbGestione._userDB.executeNonQuery(str)

            ' Setting StateCard to 1 takes the card out of the active set, so getIdActiveCard no
            ' longer finds it for this user.
            str = String.Format("update CardList set StateCard = '1" & _
                                "' where (id = '{0}');", escapeSql(idActiveCard))


            DbGestione._userDB.executeNonQuery(str)
        End If

    End Sub

    Public Function removeBruteUser(ByVal id As String) As DbSdf.ExecuteNonQueryMessage
        'caso di utente (con scheda attiva)
        Dim result As DbSdf.ExecuteNonQueryMessage

        ' Deletes the user row itself, unlike removeUser, and leaves UserCardRelations and
        ' CardList unchanged.
        Dim str As String = String.Format("delete UserList where Id = '{0}';", escapeSql(id))

        result = DbGestione._userDB.executeNonQuery(str)

        Return result
    End Function

    Public Function readAllCardForUser(ByRef idUser As String) As DataSet
        ' Returns every card ever linked to the user, active or not, because no StateCard filter
        ' is applied.
        Dim mysql As String = "select CardList.* FROM UserCardRelations inner join  CardList on " & _
                              "UserCardRelations.IdCL = CardList.Id where (UserCardRelations.IdUL = '" & escapeSql(idUser) & "');"
        Return DbGestione._userDB.executeQuery(mysql, "table")
    End Function


End Module
