Module ShareDefault
    ''' <summary>
    ''' Seeds a new database. Parameters come first, including the signature and plant id that
    ''' checkOpenDb later checks, followed by the default reader, resources and tables.
    ''' </summary>
    Public Sub defaultNewDB()
        Dim r As System.Random = New System.Random()
        Dim chiave As Double = r.NextDouble()
        chiave *= 10000000000
        ' Only the whole part: below 1e9 the first 10 characters reach past the decimal point, and a
        ' plant id with decimals fails loadPublicData (UInt32.Parse) on the next opening.
        chiave = Math.Floor(Double.Parse(chiave.ToString.Substring(0, 10)))
        Dim itemp As UInt32 = UInt32.Parse(plantDefault)
        ' Brings the id within the UInt32 range. For example, 9876543210 loses 4294967295
        ' twice and becomes 1286608620.
        While chiave > itemp
            chiave -= itemp
        End While
        ' Set in memory as well as stored, so the current session uses the new id without
        ' calling loadPublicData.
        publicIdPlant = chiave
        SqlTBParameters.addData_Config(GestioneDb.User_Setup.IdPlant, "String", chiave.ToString)
        SqlTBParameters.addData_Config(GestioneDb.User_Setup.IdVersionApp, "String", getAppVersion)
        SqlTBParameters.addData_Config(GestioneDb.User_Setup.IdKey, "String", "000000000001")
        SqlTBParameters.addData_Config(GestioneDb.User_Setup.IdDbSignature, "String", db_signature)    'signature
        SqlTBParameters.addData_Config(GestioneDb.User_Setup.IdVersionDb, "String", db_version)

        SqlTBReaderList.newReaderList(defaultConfDevice, "default", "default")
        SqlTBResources.addResDefault(defaultConfDevice)
        'definizioni tabelle Applicazione
        TabReaderDefault.TabReaderData()
        TabCardDefault.TabCardData()
        TabReportDefault.TabReport()
    End Sub

End Module
