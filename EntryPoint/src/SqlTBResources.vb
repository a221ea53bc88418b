' Reads and writes the Resources table, where each reader id owns rows of KeyData, TypeData and
' ValueData. addResDefault seeds a reader with default rows. It takes key lists and their default
' values from H680Protocol.SetupCommand and passes them, group by group with a type code, to
' addData_DeviceResources. The extract functions read these rows back, either by reader id or by
' reader id plus key. updateAllDeviceOneField rewrites the value of one key through
' DbGestione._userDB.
Imports ManagementDbFile

Public Module SqlTBResources
    ''' <summary>
    ''' Aggiunge i dati di default parti
    ''' </summary>
    ''' <remarks></remarks>
    Public Function addResDefault(ByVal id As UInt16) As Boolean

        'GESTIONE PARTI LIBERE MESSAGGI
        Dim keys() As String = H680Protocol.SetupCommand.enable_messages
        Dim defValues() As String = H680Protocol.SetupCommand.enable_messagesDefaults
        Dim type As String = "0"
        addData_DeviceResources(id, keys, type, defValues)

        keys = H680Protocol.SetupCommand.text_messages
        defValues = H680Protocol.SetupCommand.text_messagesDefaults
        type = "4"
        addData_DeviceResources(id, keys, type, defValues)

        'SETTRE DI VALIDAZIONE
        keys = H680Protocol.SetupCommand.Setup_Flash.setup_AllFlash
        defValues = H680Protocol.SetupCommand.Setup_Flash.setup_AllFlashDefaults
        type = "0"
        addData_DeviceResources(id, keys, type, defValues)

        '****************************************************
        'SETTORI DI SERVIZIO
        keys = New String() {H680Protocol.SetupCommand.sect_block_work}
        ' The single key is wrapped in a one-element array, while its defaults are already an
        ' array and are passed as they are.
        defValues = H680Protocol.SetupCommand.sect_workDefault
        type = "1"
        addData_DeviceResources(id, keys, type, defValues)

        '****************************************************
        'SERVIZI IN USCITA (ID)
        keys = New String() {H680Protocol.SetupCommand.id_UService}
        defValues = H680Protocol.SetupCommand.id_UService_Default
        type = "2"
        addData_DeviceResources(id, keys, type, defValues)

        '****************************************************
        'SETTORI SERVIZIO IN/OUT OUTPUT1 MONITOR
        keys = New String() {H680Protocol.SetupCommand.SetupInOut.out1AllResources(0)}
        ' Here only entry 0 of the output-1 resources is written, with type "1"; entries 1 and 2
        ' follow with type "2".
        defValues = New String() {H680Protocol.SetupCommand.SetupInOut.out1AllResourcesDefault(0)}
        type = "1"
        addData_DeviceResources(id, keys, type, defValues)

        '****************************************************
        'SETTORI SERVIZIO IN/OUT OUTPUT1 LOGGER SUSCRIBER
        keys = New String() {H680Protocol.SetupCommand.SetupInOut.out1AllResources(1)}
        defValues = New String() {H680Protocol.SetupCommand.SetupInOut.out1AllResourcesDefault(1)}
        type = "2"
        addData_DeviceResources(id, keys, type, defValues)
        keys = New String() {H680Protocol.SetupCommand.SetupInOut.out1AllResources(2)}
        defValues = New String() {H680Protocol.SetupCommand.SetupInOut.out1AllResourcesDefault(2)}
        type = "2"
        addData_DeviceResources(id, keys, type, defValues)

        '****************************************************
        'SETTORI SERVIZIO IN/OUT OUTPUT2 MONITOR
        keys = New String() {H680Protocol.SetupCommand.SetupInOut.out2AllResources(0)}
        ' The output-2 groups repeat the output-1 pattern: entry 0 with type "1", then entries 1
        ' and 2 with type "2".
        defValues = New String() {H680Protocol.SetupCommand.SetupInOut.out2AllResourcesDefault(0)}
        type = "1"
        addData_DeviceResources(id, keys, type, defValues)

        '****************************************************
        'SETTORI SERVIZIO IN/OUT OUTPUT2 LOGGER SUSCRIBER
        keys = New String() {H680Protocol.SetupCommand.SetupInOut.out2AllResources(1)}
        defValues = New String() {H680Protocol.SetupCommand.SetupInOut.out2AllResourcesDefault(1)}
        type = "2"
        addData_DeviceResources(id, keys, type, defValues)
        keys = New String() {H680Protocol.SetupCommand.SetupInOut.out2AllResources(2)}
        defValues = New String() {H680Protocol.SetupCommand.SetupInOut.out2AllResourcesDefault(2)}
        type = "2"
        addData_DeviceResources(id, keys, type, defValues)

        ' Returns True whatever the calls above produced, because their results are never read.
        Return True
    End Function

    'raddoppia gli apici per l'uso in una stringa sql
    Private Function escapeSql(ByVal text As String) As String
        If text Is Nothing Then Return Nothing
        Return text.Replace("'", "''")
    End Function

    Public Function extract_AllDeviceResources(ByRef idDev As String) As DataSet

        Dim str As String = "select [{0}], [{1}], [{2}] from {3} where {4} = {5};"

        ' Integer.Parse throws on a non-numeric idDev. For "3" the text becomes select [KeyData],
        ' [TypeData], [ValueData] from Resources where Id_reader = 3;.
        Dim mysql As String = String.Format(str, "KeyData", _
                                                     "TypeData", _
                                                     "ValueData", _
                                                     "Resources", _
                                                     "Id_reader", _
                                                      Integer.Parse(idDev))

        ' The DataSet is returned without a check, so callers must handle a Nothing result
        ' themselves.
        Dim ds As DataSet = DbGestione._userDB.executeQuery(mysql, "table")

        Return ds

    End Function

    Public Function extract_DeviceResource(ByRef idDev As String, ByRef keyData As String) As DataRow
        Dim idNumber As Integer
        ' Unlike extract_AllDeviceResources, a non-numeric id returns Nothing here instead of
        ' throwing.
        If Not Integer.TryParse(idDev, idNumber) Then Return Nothing

        Dim str As String = "select [{0}], [{1}], [{2}] from {3} where {0} ='{4}' and {5} = {6};"
        ' Placeholder {0} is used twice, naming KeyData both in the select list and in the where
        ' clause; the key is escaped and quoted, while the id stays numeric.
        Dim mysql As String = String.Format(str, "KeyData", _
                                                     "TypeData", _
                                                     "ValueData", _
                                                     "Resources", _
                                                     escapeSql(keyData), _
                                                     "Id_reader", _
                                                     idNumber)
        Dim ds As DataSet = DbGestione._userDB.executeQuery(mysql, "table")
        If ds IsNot Nothing Then
            If ds.Tables(0).Rows.Count > 0 Then
                ' Only the first matching row is returned; no rows or no DataSet gives Nothing.
                Return ds.Tables(0).Rows(0)
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' No return type is declared, so the ExecuteNonQueryMessage comes back boxed as Object.
    ''' </summary>
    Public Function updateAllDeviceOneField(ByRef idResource As String, ByRef valueR As String)
        ' The where clause filters only on KeyData, so the value is set for that key on every
        ' reader at once.
        Dim str As String = "UPDATE Resources SET ValueData = '{0}' WHERE (KeyData = '{1}')"

        Dim mysql As String = String.Format(str, escapeSql(valueR), escapeSql(idResource))

        Dim result As DbSdf.ExecuteNonQueryMessage = DbGestione._userDB.executeNonQuery(mysql)

        Return result

    End Function

End Module
