''' <summary>
''' Stores and reloads the card tab's settings through SqlTBForm, SqlTBComponent and
''' SqlTBValuesData, each keyed by the MD5 of a fixed name. The form row holds the tab text. Each
''' setting is a component row written as {component id, form id, name, value}, and the getters read
''' the value from column 3. The calendar grid lives in the values table as one row per cell under
''' the calendar key. TabCardData inserts these rows from the Wizard form's controls, and the
''' setters only update them.
''' </summary>
Module TabCardDefault
    Private ReadOnly idFormMd5 As String = DataUtility.GenerateData.getMD5("TabDataCard")
    Private ReadOnly IdWarningMessageMd5 As String = DataUtility.GenerateData.getMD5("CardWMessageTxt")
    Private ReadOnly warningMessage As String = "CardWMessageTxt"
    Private ReadOnly IdStopValidCardMd5 As String = DataUtility.GenerateData.getMD5("StopValidCard")
    Private ReadOnly StopValidCard As String = "StopValidCard"

    Private ReadOnly SelectCalendarMd5 As String = DataUtility.GenerateData.getMD5("SelectCalendar")
    Private ReadOnly SelectCalendar As String = "SelectCalendar"

    Public Function getTxtForm() As String
        Return SqlTBForm.selectForm(idFormMd5)
    End Function
    Public Function setTxtForm(ByRef txt As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Return SqlTBForm.updateForm({idFormMd5, txt})
    End Function
    Public Function getWarningMessage() As String
        ' A missing row, or any failure reading or converting column 3 to String (for example a
        ' DBNull value), returns Nothing instead of throwing.
        Dim row As DataRow = SqlTBComponent.selectComponent(idFormMd5, IdWarningMessageMd5)
        If row IsNot Nothing Then
            Try
                Return row.Item(3)
            Catch ex As Exception
                Return Nothing
            End Try
        Else
            Return Nothing
        End If
    End Function
    Public Function setWarningMessage(ByRef txt As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Return SqlTBComponent.updateComponent({IdWarningMessageMd5, idFormMd5, warningMessage, txt})
    End Function
    Public Function getEndValidCard() As String
        ' There is no null guard here, so the row for this form and component must exist or
        ' reading Item(3) fails.
        Dim row As DataRow = SqlTBComponent.selectComponent(idFormMd5, IdStopValidCardMd5)
        Return row.Item(3)
    End Function
    Public Function setEndValidCard(ByRef txt As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Return SqlTBComponent.updateComponent({IdStopValidCardMd5, idFormMd5, StopValidCard, txt})
    End Function

    Public Function setSelectCalendar(ByRef dataview As ObjectGraphic.DataView) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        ' Every stored cell under the calendar key is cleared first, so the saved cells replace
        ' the previous grid rather than merging with it.
        SqlTBValuesData.removeValuesData(SelectCalendarMd5)
        Dim autoIncId As UShort = 0
        ' One buffer is reused for every cell. It needs Table_ValuesData.columnCount to be at
        ' least 5, since indexes 0 to 4 are written.
        Dim dati(SqlTBValuesData.Table_ValuesData.columnCount - 1) As String
        For Each row As DataGridViewRow In dataview.Rows

            dati(0) = SelectCalendarMd5
            For Each cella As DataGridViewCell In row.Cells
                ' Each cell becomes one values row keyed by its row and column index, all typed as
                ' String. For example, a 2 by 3 grid writes six rows, from (0,0) through (1,2).
                dati(1) = cella.RowIndex
                dati(2) = cella.ColumnIndex
                dati(3) = "String"
                dati(4) = cella.Value
                ' The first failed insert ends the loop with executeNonQueryError. The delete and
                ' any cells already written stay in place.
                If ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk <> SqlTBValuesData.addNewValuesData(dati) Then
                    Return ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryError
                End If
            Next
            autoIncId += 1
        Next
        Return ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk
    End Function
    Public Function getSelectCalendar(ByVal dataGridViewColumnCollection As DataGridViewColumnCollection) As System.Data.DataTable
        Dim table As DataTable = SqlTBValuesData.selectValuesData(SelectCalendarMd5)
        If table.Rows.Count = 0 Then
            Return Nothing
        Else
            Dim returnTable As New DataTable
            For Each Colonna As DataGridViewColumn In dataGridViewColumnCollection
                returnTable.Columns.Add(Colonna.Name, Colonna.ValueType)
            Next
            Dim rowId As Integer = 0
            Dim quantityRowComponent As Integer = table.Rows.Count
            ' The row count is the total number of cells divided by the cells stored for row 0, so
            ' every row must have as many cells as row 0. For example, six cells with three in row
            ' 0 give 2 rows.
            quantityRowComponent = quantityRowComponent / table.Select("Id = '0'").Count 'rows quantity
            While rowId < quantityRowComponent
                Dim dati() As DataRow = table.Select(String.Format("Id = '{0}'", rowId))
                Dim index As Integer = 0, row As Integer = dati.Length
                Dim ar(returnTable.Columns.Count - 1) As String
                While index < row
                    ' Item(2) holds the column index written by setSelectCalendar. Each value
                    ' therefore lands in its original column, whatever order Select returns the
                    ' rows in.
                    Dim autoId As Integer = Integer.Parse(dati(index).Item(2))
                    ar(autoId) = dati(index).Item("ValueData")
                    index += 1
                End While
                returnTable.Rows.Add(ar)
                rowId += 1
            End While
            Return returnTable
        End If
    End Function


    Public Sub TabCardData()
        Dim risMessage As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim share As Wizard = ShareForms.Tools(False)
        Dim dati(1) As String
        Dim tabDati(3) As String
        dati(0) = DataUtility.GenerateData.getMD5(share.TabDataCard.Name)
        dati(1) = share.TabDataCard.Text
        risMessage = SqlTBForm.addNewForm(dati)
        'idWarningMessage
        tabDati(1) = dati(0)
        tabDati(0) = IdWarningMessageMd5
        tabDati(2) = warningMessage
        tabDati(3) = share.cardWMessageTxt.Text
        risMessage = SqlTBComponent.addNewComponent(tabDati)
        'idStopValid
        tabDati(0) = IdStopValidCardMd5
        tabDati(2) = StopValidCard
        tabDati(3) = share.stopValidCard.Text
        risMessage = SqlTBComponent.addNewComponent(tabDati)

        'SelectCalendar
        tabDati(0) = SelectCalendarMd5
        tabDati(2) = SelectCalendar
        ' The calendar component stores its own name as its value. The cell data is written
        ' separately by setSelectCalendar under the same key.
        tabDati(3) = SelectCalendar
        risMessage = SqlTBComponent.addNewComponent(tabDati)
    End Sub

End Module
