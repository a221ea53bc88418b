''' <summary>
''' Manages one database file through a single DbSdf instance held in sdf, built from the path and
''' connection settings given to the constructor. Opening or creating a file first closes the
''' current connection if it is open. It then replaces sdf with a new DbSdf for the new path that
''' reuses the stored settings, loads its configuration, and only then opens or creates the
''' database. Each step's outcome is mapped to a ManDbSdfMessage value.
''' </summary>
Public Class ManDbSdf

#Region "Variables"
    Private dbFile As String
    Private connectionDbValue As DbSdf.ConnectionDb
    Private connectionDbOptionValue As DbSdf.ConnectionDbOption
    Private sdf As DbSdf
    ''' <summary>
    ''' One helper instance serves both exportDbFileFromProject and exportDbFileFromProjectError, so
    ''' the error is read from the same object that ran the export.
    ''' </summary>
    Private ExtractData As New DataUtility.ExtractData
#End Region


#Region "Object"
    Public Sub New(ByVal path As String, ByVal conn As DbSdf.ConnectionDb, ByVal opt As DbSdf.ConnectionDbOption)
        dbFile = path
        connectionDbValue = conn
        connectionDbOptionValue = opt
        sdf = New DbSdf(path, connectionDbValue, connectionDbOptionValue)
    End Sub
#End Region


#Region "Funzioni"
    ''' <summary>
    ''' copia la risorsa dal progetto al file system dell'utente
    ''' </summary>
    ''' <param name="assembly"></param>
    ''' <param name="pResourceID"></param>
    ''' <param name="pNewFileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function exportDbFileFromProject(ByRef assembly As Reflection.Assembly,
                                            ByVal pResourceID As String,
                                            ByVal pNewFileName As String) As DataUtility.ExtractData.EsportaRisorsaFromProjectMessage
        Return ExtractData.EsportaRisorsaFromProject(assembly, pResourceID, pNewFileName)
    End Function

    Public Function exportDbFileFromProjectError() As Exception
        Return ExtractData.errorDataMessage
    End Function

    ''' <summary>
    ''' apre una connessione adodb con il database, ovvero dal file system dell'utente.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function openDbFile(ByRef path As String) As ManDbSdfMessage
        ' Closing before sdf is replaced keeps the previous connection from being left open once
        ' the old instance is dropped.
        If sdf._State = ConnectionState.Open Then
            sdf.closeConnectionDB()
        End If
        sdf = New DbSdf(path, connectionDbValue, connectionDbOptionValue)
        ' The configuration must load without errors before any connection is attempted; any other
        ' result stops here with LoadDataConfigurationError, and the new instance is never opened.
        Dim loadData = sdf.loadDataConfiguration(DbSdf.LoadDataFilter.OpenDb)
        If loadData = DbSdf.LoadDataConfigurationMessage.loadCompletedNoErrors Then
            Dim openSdf = sdf.openConnectionDB()
            If openSdf = DbSdf.OpenConnectionDbMessage.openOk Then
                Return ManDbSdfMessage.openOk
            Else
                Return ManDbSdfMessage.OpenError
            End If
        Else
            Return ManDbSdfMessage.LoadDataConfigurationError
        End If
    End Function

    Public Function NewUserDb(ByRef path As String) As ManDbSdfMessage
        If sdf._State = ConnectionState.Open Then
            sdf.closeConnectionDB()
        End If
        sdf = New DbSdf(path, connectionDbValue, connectionDbOptionValue)
        ' Same sequence as openDbFile, but it uses the NewDb filter and creates the database
        ' instead of opening it.
        Dim loadData = sdf.loadDataConfiguration(DbSdf.LoadDataFilter.NewDb)
        If loadData = DbSdf.LoadDataConfigurationMessage.loadCompletedNoErrors Then
            Dim create As DbSdf.CreateNewDbMessage = sdf.createNewDB()
            If create = DbSdf.CreateNewDbMessage.CreateOk Then
                Return ManDbSdfMessage.CreateOk
            Else
                Return ManDbSdfMessage.CreateError
            End If
        Else
            Return ManDbSdfMessage.LoadDataConfigurationError
        End If
    End Function


    ''' <summary>
    ''' Chiudi la connessione al database
    ''' </summary>
    ''' <remarks></remarks>
    Public Function closeDbFile() As ManDbSdfMessage
        If sdf._State = ConnectionState.Open Then
            sdf.closeConnectionDB()
        End If
        Return ManDbSdfMessage.ClosedSuccessfully
    End Function

#End Region

#Region "Funzioni vari"
    ''' <summary>
    ''' Returns the instance currently held; openDbFile and NewUserDb replace it, so a reference
    ''' taken earlier no longer points to the managed one.
    ''' </summary>
    Public Function getDbConnection() As DbSdf
        Return sdf
    End Function

    ''' <summary>
    ''' Reads from the current sdf, so after a failed openDbFile or NewUserDb the error comes from
    ''' the instance built for that path.
    ''' </summary>
    Public Function _getErrorMessage() As Exception
        Return sdf._getErrorMessage
    End Function
#End Region

    Public Enum ManDbSdfMessage
        LoadDataConfigurationError
        openOk
        OpenError
        ClosedSuccessfully
        CreateOk
        CreateError
    End Enum

End Class
