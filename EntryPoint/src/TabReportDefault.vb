''' <summary>
''' Keeps user-defined reports as component rows of the reports form, with each report's SQL text
''' stored in the values table under the report's id. addNewTabReport writes the component and then
''' the values row. remTabReport deletes them in the reverse order, and selectAllReports brings them
''' back together into one table.
''' </summary>
Module TabReportDefault

    Private ReadOnly idFormMd5 As String = DataUtility.GenerateData.getMD5("TabReports")


    Public Function addNewTabReport(ByRef name As String, ByRef sql As String, ByRef idReport As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        'componente form con nome

        'IdComponente Unico
        Dim idComponent(3) As String
        'IdForm MD5
        'Nome Componente
        idComponent(0) = DataUtility.GenerateData.getMD5()
        ' The id hashes the first getMD5() result together with the name and SQL, and is handed
        ' back to the caller through ByRef idReport.
        idComponent(0) = DataUtility.GenerateData.getMD5({idComponent(0), name, sql})
        idReport = idComponent(0)
        idComponent(1) = idFormMd5
        idComponent(2) = name
        idComponent(3) = "AdvReport"
        Dim addReportComponent As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = SqlTBComponent.addNewComponent(idComponent)

        'Add Values
        Dim tab As String() = {idComponent(0), "0", "", "Sql", sql}

        ' The status returned is that of the values insert.
        Dim addValues As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = SqlTBValuesData.addNewValuesAutoSeparator(tab)
        Return addValues
    End Function
    Public Function remTabReport(ByVal idReport As String) As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim delValues As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = SqlTBValuesData.removeValuesData(idReport)
        If delValues = ManagementDbFile.DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then
            ' The component is removed only after its values are. A failed value delete leaves
            ' both in place and returns that status.
            Dim delComponent As ManagementDbFile.DbSdf.ExecuteNonQueryMessage = SqlTBComponent.removeComponent(idReport)
            Return delComponent
        End If
        Return delValues
    End Function
    Public Function selectAllReports() As DataTable
        Dim table As DataTable = SqlTBComponent.selectComponent(idFormMd5)
        If table IsNot Nothing Then
            table.Columns.Add("SqlData", Type.GetType("System.String"))
            SqlTBValuesData.selectValuesDataAutoGenerate("Id", "SqlData", table)
            Return table
        Else
            Return Nothing
        End If
    End Function

    Public Sub TabReport()
        Dim risMessage As ManagementDbFile.DbSdf.ExecuteNonQueryMessage
        Dim share As ReportData = ShareForms.ReportData(False)
        Dim dati(1) As String
        Dim tabDati(3) As String
        dati(0) = DataUtility.GenerateData.getMD5(share.TabReports.Name)
        dati(1) = share.TabReports.Name
        risMessage = SqlTBForm.addNewForm(dati)
    End Sub

End Module
