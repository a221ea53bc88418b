''' <summary>
''' Builds SQL select, update, insert and delete statements from a metadata DataTable in which each
''' row describes one column of the target table. The last statement is kept in sql for sqlScript.
''' The constructor takes the names of the five metadata columns holding the column name, data type,
''' constraint, value to write and original key value. Callers first fill values with
''' loadDataIntoTableForGenericSqlCommand, then call one script method and read sqlScript. Each
''' script method overwrites sql, and the update and delete builders leave it empty when they fail.
''' </summary>
Public Class SqlScript

    Private columnName As String
    Private dataType As String
    Private constraintType As String
    Private dataValue As String
    Private dataValueKey As String
    Private sql As String
    Private table As DataTable
    ''' <summary>
    ''' columns must hold exactly five names, in the order column name, data type, constraint, data
    ''' value, key value; any other length throws before any field is set.
    ''' </summary>
    Public Sub New(ByRef columns() As String, ByVal table As DataTable)
        If columns.Length <> 5 Then
            Throw New Exception("error data len")
        Else
            columnName = columns(0)
            dataType = columns(1)
            constraintType = columns(2)
            dataValue = columns(3)
            dataValueKey = columns(4)
            Me.table = table
            sql = ""
        End If
    End Sub

    Public Enum LoadDataIntoTableMessage
        LoadCompleted = 1
        DataLenghtNotValid = 2
        DataNotValid = 3
    End Enum

    Public Enum LoadDataOption
        LoadAuto = 1
        LoadDataValue = 2
        LoadKeyValue = 4
        LoadDataKeyValue = 5
    End Enum

    ''' <summary>
    ''' 
    ''' </summary>
    ''' <param name="columnNameValue"></param>
    ''' <param name="columnDataValue"></param>
    ''' <returns>Non supporta i dati vuoti</returns>
    ''' <remarks></remarks>
    Public Function loadDataIntoTableForGenericSqlCommand(ByRef columnNameValue As String(),
                                                          ByRef columnDataValue As String(),
                                                          ByVal option_ As LoadDataOption) As LoadDataIntoTableMessage
        If columnNameValue Is Nothing Or columnDataValue Is Nothing Then
            Return LoadDataIntoTableMessage.DataNotValid
        End If
        If columnNameValue.Length <> columnDataValue.Length Then
            Return LoadDataIntoTableMessage.DataLenghtNotValid
        Else
            Dim counter As UInteger = CUInt(0)
            Dim counterEnd As UInteger = CUInt(columnNameValue.Length)
            Do While counter < counterEnd
                ' Each name is found by filtering the name column against a quoted literal; names
                ' with no matching row are skipped, and the call still returns LoadCompleted.
                Dim row As DataRow() = table.Select(String.Format("{0} = '{1}'", columnName, columnNameValue(counter)))
                If Not row Is Nothing And row.Length > 0 Then
                    Select Case option_
                        ' LoadAuto also records the first value given to a primary key row as its
                        ' key, so the original key survives later edits. Example: loading 7 into
                        ' an empty key row sets value 7 and key 7; loading 8 afterwards sets value
                        ' 8 and keeps key 7, so sqlUpdateScript writes [Id] = 8 where [Id] = 7.
                        Case LoadDataOption.LoadAuto
                            If IsDBNull(row(0)(constraintType)) Then
                                row(0)(dataValue) = columnDataValue(counter)
                            Else
                                Dim ConstraintT As String = CStr(row(0)(constraintType))
                                If ConstraintT.ToLower.Equals("primary key") Then
                                    If IsDBNull(row(0)(dataValueKey)) Then
                                        row(0)(dataValue) = columnDataValue(counter)
                                        row(0)(dataValueKey) = columnDataValue(counter)
                                    Else
                                        row(0)(dataValue) = columnDataValue(counter)
                                    End If
                                Else
                                    row(0)(dataValue) = columnDataValue(counter)
                                End If
                            End If
                        ' The explicit options write without checking the constraint: only the
                        ' value, only the key, or both.
                        Case LoadDataOption.LoadDataValue
                            row(0)(dataValue) = columnDataValue(counter)
                        Case LoadDataOption.LoadKeyValue
                            row(0)(dataValueKey) = columnDataValue(counter)
                        Case LoadDataOption.LoadDataKeyValue
                            row(0)(dataValue) = columnDataValue(counter)
                            row(0)(dataValueKey) = columnDataValue(counter)
                    End Select
                End If
                counter += CUInt(1)
            Loop
            Return LoadDataIntoTableMessage.LoadCompleted
        End If
    End Function

    Public Enum SqlSelectScriptMessage
        NoDataPresent = 1
        SqlScriptSelectedCompleted = 2
    End Enum

    ''' <summary>
    ''' Each name is bracketed and joined with a comma after select, then the table name follows;
    ''' names a and b on table T give select [a],  [b] from T;
    ''' </summary>
    Public Function sqlSelectScript(ByRef columnNameValue As String()) As SqlSelectScriptMessage
        sql = "select"
        Dim index As Integer = 0
        Dim stopIndex As Integer = columnNameValue.Count
        Dim nomeC As String = ""
        Dim control As Boolean = False
        Do While index < stopIndex
            nomeC = columnNameValue(index)
            If control Then
                sql &= ", "
            End If
            sql &= " [" & nomeC & "]"
            control = True
            index += 1
        Loop
        sql &= " from " & table.TableName & ";"
        Return SqlSelectScriptMessage.SqlScriptSelectedCompleted
    End Function

    Public Enum SqlUpdateScriptMessage
        SqlScriptUpdateCompleted = 1
        TableDataNotValid = 2
        WarningNoKeyPresent = 4
    End Enum

    Public Function sqlUpdateScript() As SqlUpdateScriptMessage
        sql = "update " & table.TableName & " set"
        Dim index As Integer = 0
        Dim stopIndex As Integer = table.Rows.Count
        Dim control As Boolean = False

        Dim columnContent As Object = ""
        Dim dataValueKeyContent As Object = ""
        Dim columnNameContent As Object = ""
        Dim dataTypeContent As Object = ""
        Dim constraintContent As Object = ""

        Dim constraintProdurred As Boolean = False
        Dim stampaKey As Boolean = False

        ' Rows whose constraint is PRIMARY KEY supply the where clause; without any such row no
        ' update is built, and WarningNoKeyPresent is returned.
        Dim keyIndex As DataRow() = table.Select(constraintType & " = 'PRIMARY KEY'")
        If keyIndex Is Nothing OrElse keyIndex.Length = 0 Then
            sql = ""
            Return SqlUpdateScriptMessage.WarningNoKeyPresent
        Else
            Do While index < stopIndex
                constraintProdurred = False
                columnNameContent = table.Rows(index)(columnName)
                dataTypeContent = table.Rows(index)(dataType)
                constraintContent = table.Rows(index)(constraintType)
                columnContent = table.Rows(index)(dataValue)
                dataValueKeyContent = table.Rows(index)(dataValueKey)

                ' A primary key row enters the set list only when its value differs from its
                ' stored key, which is how a key change is written. An unchanged key or a null
                ' value is left out, and a value with no stored key invalidates the whole
                ' statement.
                If Not IsDBNull(constraintContent) Then
                    constraintProdurred = CStr(constraintContent).ToLower.Equals("primary key")
                End If

                If constraintProdurred Then
                    If Not IsDBNull(columnContent) Then
                        If Not IsDBNull(dataValueKeyContent) Then
                            If Not CStr(columnContent).Equals(CStr(dataValueKeyContent)) Then
                                GoTo stampa
                            End If
                        Else
                            sql = ""
                            Return SqlUpdateScriptMessage.TableDataNotValid
                        End If
                    End If
                Else
                    ' Other columns are written only when they hold a value; a null means the
                    ' column is not touched.
                    If IsDBNull(columnContent) Then
                        GoTo skip
                    End If
' Reached by changed keys and by ordinary columns; stampaKey adds the comma separator from the
' second entry on.
stampa:
                    If stampaKey Then
                        sql &= ", "
                    End If
                    sql &= " [" & CStr(columnNameContent) & "] = " & setSqlData(CStr(dataTypeContent), CStr(columnContent))
                    stampaKey = True
skip:
                End If
                index += 1
            Loop
            ' A statement with nothing to set is rejected, so an update that would only name
            ' unchanged keys returns TableDataNotValid.
            If Not stampaKey Then
                sql = ""
                Return SqlUpdateScriptMessage.TableDataNotValid
            End If
            index = 0
            stopIndex = keyIndex.Length
            sql &= " where"
            ' Every key row is matched on its stored key value rather than the new value, joined
            ' with and; a key row with no stored key invalidates the statement.
            Do While index < stopIndex
                control = False
                columnNameContent = keyIndex(index)(columnName)
                dataTypeContent = keyIndex(index)(dataType)
                dataValueKeyContent = keyIndex(index)(dataValueKey)

                If Not IsDBNull(dataValueKeyContent) Then
                    columnContent = setSqlData(CStr(dataTypeContent), CStr(dataValueKeyContent))
                    If Not IsDBNull(columnNameContent) Then
                        If index > 0 Then
                            sql &= " and"
                        End If
                        sql &= " [" & CStr(columnNameContent) & "] = " & columnContent
                    End If
                Else
                    sql = ""
                    Return SqlUpdateScriptMessage.TableDataNotValid
                End If
                index += 1
            Loop
            sql &= ";"
            Return SqlUpdateScriptMessage.SqlScriptUpdateCompleted
        End If
    End Function

    Public Enum SqlInsertScriptMessage
        NoDataPresent = 1
        SqlScriptInsertCompleted = 2
    End Enum

    Public Function sqlInsertScript() As SqlInsertScriptMessage
        sql = "Insert into " & table.TableName & " ("
        Dim index As Integer = 0
        Dim stopIndex As Integer = table.Rows.Count
        ' stem holds the formatted values in the same order as the column names written to the
        ' statement, and indexS counts them. It is sized for every row, but only the first indexS
        ' entries are used.
        Dim stem(stopIndex - 1) As String
        Dim indexS As UInteger = CUInt(0)
        Dim control As Boolean = False
        Do While index < stopIndex
            ' Rows with a null value are left out of both lists, so the insert does not name that
            ' column.
            If Not IsDBNull(table.Rows(index)(dataValue)) Then
                Dim stemC As String = CStr(setSqlData(CStr(table.Rows(index)(dataType)), CStr(table.Rows(index)(dataValue))))
                stem(CInt(indexS)) = stemC
                indexS += CUInt(1)
                ' When the column name is null, stepping indexS back withdraws the value just
                ' stored, which keeps names and values paired. Example: rows Id int 5 and Nome
                ' varchar O'Hara give Insert into T ([Id], [Nome]) values(5, 'O''Hara');
                If IsDBNull(table.Rows(index)(columnName)) Then
                    indexS -= CUInt(1)
                    stem(CInt(indexS)) = ""
                Else
                    If control Then
                        sql &= ", "
                    End If
                    sql += "[" & table.Rows(index)(columnName) & "]"
                    control = True
                End If
            End If
            index += 1
        Loop
        sql &= ") values("
        index = 0
        Do While index < indexS
            If index > 0 Then
                sql &= ", "
            End If
            sql &= stem(index)
            index += 1
        Loop
        sql &= ");"
        Return SqlInsertScriptMessage.SqlScriptInsertCompleted
    End Function

    Public Enum SqlDeleteScriptMessage
        SqlScriptDeleteCompleted = 1
        TableDataNotValid = 2
        WarningNoKeyPresent = 4
    End Enum

    Public Function sqlDeleteScript() As SqlDeleteScriptMessage
        Dim controlSql As Boolean
        sql = "delete from " & table.TableName & " where"
        Dim control As Boolean = False
        Dim keyPresent As Boolean = False
        Dim index As Integer = 0
        Dim stopIndex As Integer = table.Rows.Count
        Dim columnNameContent As Object = ""
        Dim dataValueKeyContent As Object = ""
        Dim dataTypeContent As Object = ""

        ' Key rows are matched on their current value column, not the stored key. DataTable.Select
        ' returns an array even when nothing matches, so the all-rows fallback is reached through
        ' noKeyError when no key row produced a condition.
        Dim keyIndex As DataRow() = table.Select(constraintType & " = 'PRIMARY KEY'")
        If keyIndex Is Nothing Then
noKeyError:
            ' In the fallback, every metadata row with both a name and a value becomes a
            ' condition.
            ReDim keyIndex(table.Rows.Count - 1)
            table.Rows.CopyTo(keyIndex, 0)
            keyPresent = False
        Else
            keyPresent = True
        End If

        index = 0
        stopIndex = keyIndex.Length

        Do While index < stopIndex
            columnNameContent = keyIndex(index)(columnName)
            dataValueKeyContent = keyIndex(index)(dataValue)
            dataTypeContent = keyIndex(index)(dataType)

            If Not IsDBNull(columnNameContent) Then
                If Not IsDBNull(dataValueKeyContent) Then
                    If controlSql Then
                        sql &= " and"
                    End If
                    sql &= " [" & CStr(columnNameContent) & "] = " & setSqlData(CStr(dataTypeContent), CStr(dataValueKeyContent))
                    controlSql = True
                    control = True
                End If
            End If
            index += 1
        Loop
        ' When the key rows give no condition, the method retries once over all rows with
        ' keyPresent false. A second failure returns TableDataNotValid, and a success returns
        ' WarningNoKeyPresent.
        If Not control Then
            If keyPresent Then
                GoTo noKeyError
            Else
                sql = ""
                Return SqlDeleteScriptMessage.TableDataNotValid
            End If
        Else
            sql &= ";"
            If keyPresent Then
                Return SqlDeleteScriptMessage.SqlScriptDeleteCompleted
            Else
                Return SqlDeleteScriptMessage.WarningNoKeyPresent
            End If
        End If
    End Function

    ''' <summary>
    ''' Formats a value by its lower-cased type name. int, tinyint and bigint go through
    ''' integerSqlData. float accepts a comma as the decimal separator and is unquoted only when the
    ''' result matches the number pattern and parses in the invariant culture, so ' 3,5' becomes
    ''' 3.5. binary stays unquoted as 0x hex or decimal digits. bit and all other types are quoted,
    ''' with single quotes doubled.
    ''' </summary>
    Private Function setSqlData(ByRef typeC As String, ByRef value As String) As Object 'gestisce i dati in input, pronti per lo script sql
        typeC = typeC.ToLower
        If typeC.Equals("int") Then
            Return integerSqlData(value)
        ElseIf typeC.Equals("tinyint") Then
            Return integerSqlData(value)
        ElseIf typeC.Equals("float") Then
            Dim floatValue As String = value.Trim.Replace(",", ".")
            Dim number As Double
            If System.Text.RegularExpressions.Regex.IsMatch(floatValue, "^[+-]?([0-9]+\.?[0-9]*|\.[0-9]+)([eE][+-]?[0-9]+)?\z") AndAlso
               Double.TryParse(floatValue, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, number) Then
                Return floatValue
            End If
            Return quoteSqlText(value)
        ElseIf typeC.Equals("bigint") Then
            Return integerSqlData(value)
        ElseIf typeC.Equals("binary") Then
            ' The pattern is tested on the trimmed text, but the value is returned untrimmed.
            If System.Text.RegularExpressions.Regex.IsMatch(value.Trim, "^(0[xX][0-9A-Fa-f]*|[0-9]+)\z") Then
                Return value
            End If
            Return quoteSqlText(value)
        ElseIf typeC.Equals("bit") Then
            Return "'" & value.Replace("'", "''") & "'"
        Else
            value = value.Replace("'", "''")
            Return "'" & value & "'"
        End If
    End Function

    ''' <summary>
    ''' Only an optional sign followed by digits stays unquoted; 12a becomes the string literal
    ''' '12a'.
    ''' </summary>
    Private Function integerSqlData(ByVal value As String) As Object
        If System.Text.RegularExpressions.Regex.IsMatch(value.Trim, "^[+-]?[0-9]+\z") Then
            Return value
        End If
        Return quoteSqlText(value)
    End Function

    ''' <summary>
    ''' Doubling each single quote keeps the value inside one SQL string literal, so O'Hara becomes
    ''' 'O''Hara'.
    ''' </summary>
    Private Function quoteSqlText(ByVal value As String) As String
        Return "'" & value.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Holds the last statement built; it is empty after construction and after a failed update or
    ''' delete.
    ''' </summary>
    Public ReadOnly Property sqlScript() As String
        Get
            Return sql
        End Get
    End Property

End Class
