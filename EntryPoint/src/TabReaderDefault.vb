''' <summary>
''' Persists the reader tab's settings as component rows under one form id, each keyed by the MD5 of
''' a fixed name and written as {component id, form id, name, value}. TabReaderData inserts the rows
''' from the Wizard form's controls; the getters read column 3 and the setters update it.
''' setAutoIncId links two of the settings: when the auto-increment flag reads true, it raises the
''' stored reader id by one.
''' </summary>
Public Class TabReaderDefault
    Private Shared ReadOnly idFormMd5 As String = DataUtility.GenerateData.getMD5("TabReader")
    Private Shared ReadOnly IdAutoIncReaderMd5 As String = DataUtility.GenerateData.getMD5("IncReaderCk")
    Private Shared ReadOnly autoIncReader As String = "IncReaderCk"
    Private Shared ReadOnly IdReaderTxtMd5 As String = DataUtility.GenerateData.getMD5("IdReaderTxt")
    Private Shared ReadOnly ReaderTxt As String = "IdReaderTxt"

    Private Shared ReadOnly TxtRow1 As String = "TxtRow1"
    Private Shared ReadOnly IdTxtRow1Md5 As String = DataUtility.GenerateData.getMD5("TxtRow1")
    Private Shared ReadOnly TxtRow2 As String = "TxtRow2"
    Private Shared ReadOnly IdTxtRow2Md5 As String = DataUtility.GenerateData.getMD5("TxtRow2")


    Public Shared Function getTxtForm() As String
        Return SqlTBForm.selectForm(idFormMd5)
    End Function
    Public Shared Function setTxtForm(ByRef txt As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Return SqlTBForm.updateForm({idFormMd5, txt})
    End Function
    Public Shared Function getAutoInc() As Boolean
        ' CBool accepts the "True"/"False" text written by TabReaderData. A value it cannot
        ' convert gives False, and a missing row falls through to the function's implicit False
        ' return.
        Dim row As DataRow = SqlTBComponent.selectComponent(idFormMd5, IdAutoIncReaderMd5)
        If row IsNot Nothing Then
            Try
                Return CBool(row.Item(3))
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function
    Public Shared Function setAutoInc(ByRef txt As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Return SqlTBComponent.updateComponent({IdAutoIncReaderMd5, idFormMd5, autoIncReader, txt})
    End Function

    Public Shared Function getDataReaderTxt() As String
        Dim row As DataRow = SqlTBComponent.selectComponent(idFormMd5, IdReaderTxtMd5)
        ' The row must exist, because unlike getAutoInc this method has no null guard.
        Return row.Item(3)
    End Function
    Public Shared Function setDataReaderTxt(ByRef txt As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Return SqlTBComponent.updateComponent({IdReaderTxtMd5, idFormMd5, ReaderTxt, txt})
    End Function

    Public Shared Sub setAutoIncId()
        Dim autoInc As Boolean = getAutoInc()
        If autoInc = True Then
            Dim row As DataRow = SqlTBComponent.selectComponent(idFormMd5, IdReaderTxtMd5)
            ' The reader id must be numeric text or Integer.Parse throws. For example, a stored
            ' "41" is written back as "42".
            Dim dato As Integer = Integer.Parse(row.Item(3))
            dato += 1
            row.Item(3) = dato.ToString
            ' The whole row is copied back as strings. This relies on the selected row's columns
            ' being in the same order the setters pass to updateComponent.
            Dim dati(row.ItemArray.Count - 1) As String
            For i As Integer = 0 To dati.Length - 1
                dati(i) = row.Item(i).ToString
            Next
            SqlTBComponent.updateComponent(dati)
        End If
    End Sub

    Public Shared Function setDataTxtRow1(p1 As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Return SqlTBComponent.updateComponent({IdTxtRow1Md5, idFormMd5, TxtRow1, p1})
    End Function
    Public Shared Function getDataTxtRow1() As String
        Dim row As DataRow = SqlTBComponent.selectComponent(idFormMd5, IdTxtRow1Md5)
        ' Like getDataReaderTxt, this expects the row to exist.
        Return row.Item(3)
    End Function
    Public Shared Function setDataTxtRow2(p1 As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Return SqlTBComponent.updateComponent({IdTxtRow2Md5, idFormMd5, TxtRow2, p1})
    End Function
    Public Shared Function getDataTxtRow2() As String
        Dim row As DataRow = SqlTBComponent.selectComponent(idFormMd5, IdTxtRow2Md5)
        Return row.Item(3)
    End Function

    Public Shared Sub TabReaderData()
        Dim risMessage As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim share As Wizard = ShareForms.Tools(False)
        Dim dati(1) As String
        Dim tabDati(3) As String
        dati(0) = DataUtility.GenerateData.getMD5(share.TabReader.Name)
        dati(1) = share.TabReader.Text
        risMessage = SqlTBForm.addNewForm(dati)
        'idReaderTxt
        tabDati(1) = dati(0)
        tabDati(0) = IdReaderTxtMd5
        tabDati(2) = ReaderTxt
        tabDati(3) = share.IdReaderTxt.Text
        risMessage = SqlTBComponent.addNewComponent(tabDati)
        'autoIncReader
        tabDati(0) = IdAutoIncReaderMd5
        tabDati(2) = autoIncReader
        ' The flag is stored as Boolean.ToString text so that getAutoInc's CBool can read it back.
        tabDati(3) = share.IncReaderCk.Checked.ToString
        risMessage = SqlTBComponent.addNewComponent(tabDati)

        'idTxtRow1
        tabDati(0) = IdTxtRow1Md5
        tabDati(2) = TxtRow1
        tabDati(3) = share.TxtRow1.Text
        risMessage = SqlTBComponent.addNewComponent(tabDati)
        'idTxtRow2
        tabDati(0) = IdTxtRow2Md5
        tabDati(2) = TxtRow2
        tabDati(3) = share.TxtRow2.Text
        risMessage = SqlTBComponent.addNewComponent(tabDati)
    End Sub

End Class
