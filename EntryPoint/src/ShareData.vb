Imports GlobalEvents
Imports H680Protocol

''' <summary>
''' Global state shared by the whole program. Module fields are created on first use of the
''' module, and every caller sees the same instances.
''' </summary>
Module ShareData
    ''' <summary>
    ''' Numbering starts at 1 and each later member takes the next value, so ConnDevices is 2
    ''' and KeyUp is 16. Inserting a member in the middle renumbers every member after it.
    ''' </summary>
    Enum DataCommandMessage As Integer
        Language = 1
        ConnDevices
        StoreDevices
        DataBaseChanged
        Users
        GraphicColors
        RangeTime
        MainMap
        Coordinates
        Controls
        MessageNotifyIcon
        IndexChanged
        ClassList
        StoreFormAndComponent
        StoreServices
        KeyUp
    End Enum

    ''' <summary>
    '''  Messaggi applicativi codificati
    ''' </summary>
    Enum DialogResult As Integer
        ''' <summary>
        ''' Types declared in a module are promoted to the enclosing namespace. Inside
        ''' EntryPoint, an unqualified DialogResult therefore names this enum, with Ok = 1 and
        ''' Cancel = 2.
        ''' </summary>
        Ok = 1
        Cancel = 2
    End Enum
    ''' <summary>
    ''' messaggi di signature codificati nella  memoria di sistema
    ''' </summary>
    Enum shareStringValue As Integer
        buttonOk = 0
        buttonClose = 1
    End Enum
    ''' <summary>
    ''' This is the text of UInt32.MaxValue. defaultNewDB parses it as the upper bound for a new
    ''' plant id.
    ''' </summary>
    Public plantDefault As String = "4294967295"
    ''' <summary>
    ''' Firma per validazione DB
    ''' </summary>
    Public db_signature As String = "A6sFZ9Uv6hHcqdBAAUWJmcvkngrT9cdNEWwWxmY6"
    ''' <summary>
    ''' Written as IdVersionDb into each new database by defaultNewDB.
    ''' </summary>
    Public db_version As String = "1"
    ''' <summary>
    ''' costanti di plugged se il lettore è collegato e unplugged se il lettore è scollegato
    ''' </summary>
    Friend plugged As String = "plugged"
    Friend unplugged As String = "unplugged"
    ''' <summary>
    ''' The trailing spaces belong to the value, so trimming it gives a different string.
    ''' </summary>
    Friend targetUpgrade As String = "DX300D Upgrade   "
    Friend allColorsCard As System.Drawing.Color() = {Drawing.Color.AliceBlue, Drawing.Color.AntiqueWhite, Drawing.Color.Aqua,
    Drawing.Color.Aquamarine, Drawing.Color.Azure, Drawing.Color.Beige, Drawing.Color.Bisque, Drawing.Color.BlueViolet,
    Drawing.Color.SeaGreen, Drawing.Color.BlanchedAlmond, Drawing.Color.Coral, Drawing.Color.CornflowerBlue,
    Drawing.Color.Cornsilk, Drawing.Color.Crimson, Drawing.Color.Cyan, Drawing.Color.DarkBlue, Drawing.Color.DarkCyan,
    Drawing.Color.DarkGoldenrod, Drawing.Color.DarkGray, Drawing.Color.DarkGreen, Drawing.Color.DarkKhaki,
    Drawing.Color.DarkMagenta, Drawing.Color.DarkRed, Drawing.Color.DarkSalmon, Drawing.Color.Ivory,
    Drawing.Color.Lime, Drawing.Color.DarkTurquoise, Drawing.Color.DarkViolet, Drawing.Color.IndianRed, Drawing.Color.HotPink,
    Drawing.Color.Olive, Drawing.Color.Orange, Drawing.Color.OrangeRed}
    ''' <summary>
    ''' informazione plugged se il lettore è connesso
    ''' </summary>
    Friend deviceAttachedList As New List(Of H680DevInfo)
    Friend rfidSetup As New ManDataSetup
    Friend dbSetupFusion As New DbSetupFusion
    ''' <summary>
    ''' Used as MdiParent when each child form in ShareForms is first created. The parent is set
    ''' only once, so a form created while this is Nothing stays a top-level window.
    ''' </summary>
    Friend mainForm As EntryPoint
    Public WithEvents PostMan As Postman
    Friend WithEvents h680P As H680Communication
    Friend dbGestione As GestioneDb
    ''' <summary>
    ''' Filled from the IdPlant parameter by loadPublicData, or by defaultNewDB when a new
    ''' database is created.
    ''' </summary>
    Friend publicIdPlant As UInt32
    ''' <summary>
    ''' &amp;H14 is 20. defaultNewDB passes it to both the default reader list and the default
    ''' resources.
    ''' </summary>
    Friend Const defaultConfDevice As UInt16 = &H14
    Friend formStyle As FormStyle
    Friend producerConsumer As Integer
    Friend sectList() As ModeList
    Friend tableInfo() As String = {"NomeTabella", "NomeColonna", "PosizioneColonna",
    "ColonnaPredefinita", "ENullo", "TipoDato", "LunghezzaCaratteri", "ChiavePrimaria"}

    ''' <summary>
    ''' Testi dei pulsanti nell'ordine di shareStringValue.
    ''' </summary>
    Public shareString() As String = {"&Conferma", "&Chiudi"}

    ''' <summary>
    ''' Returns Nothing instead of throwing when the index is out of range or shareString has
    ''' not been assigned yet. The Byte index limits lookups to entries 0 to 255.
    ''' </summary>
    Public ReadOnly Property _shareString(ByVal data As Byte) As String
        Get
            Try
                Return shareString(data)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property _iconClose() As Drawing.Bitmap
        Get
            Return My.Resources.close_32
        End Get
    End Property
    Public ReadOnly Property _iconOk() As Drawing.Bitmap
        Get
            Return My.Resources.check_32
        End Get
    End Property

    Public Class Fonts
        Public Class FontsDataGridView
            Public Shared ColumnHeadersDefaultCellStyle As Font
            Public Shared RowHeadersDefaultCellStyle As Font
            Public Shared DefaultCellStyle As Font
        End Class
    End Class

    Public Function getAppVersion() As String
        Dim vers() As Integer = {My.Application.Info.Version.Major, My.Application.Info.Version.Minor,
                                 My.Application.Info.Version.Build, My.Application.Info.Version.Revision}

        getAppVersion = "Versione "
        For indice As UInt16 = 0 To vers.Length - 1
            If vers(indice) > 9 Then
                getAppVersion &= vers(indice)
            Else
                getAppVersion &= "0" & vers(indice)
            End If
            getAppVersion &= "."
        Next
        ' Drops the dot appended after the last part.
        getAppVersion = getAppVersion.Substring(0, getAppVersion.Length - 1)
    End Function

    ''' <summary>
    ''' Builds 16 entries named "Servizio 0" to "Servizio 15". Entry 0 gets code &amp;H0 and
    ''' entry 1 gets &amp;H2. From then on entry n gets n + 1, so entry 2 gets 3 and entry 15
    ''' gets 16, and code 1 is never assigned.
    ''' </summary>
    Public Sub loadSectorList()
        '        By default, the reader is divided into 16 sections, setupData(0-63), When delivering
        '  the reader, section 0 is opened by default and divided into two sub-areas, as shown in the following figure

        '            Keyword user password or office password (version 2.0vor.)
        '            No. 0 section (the maximum can be opened : No. 0 - 15 Section )

        '            setupData(0)- setupData(47)         |   setupData(48)          |    setupData(49)     |   setupData(50)     |       setupData(51)   |      setupData(52)

        '                                                                                                  |   Setupdata(49)~bit0:|   Access passwords  |   Access rights     |   Validity time     |   Card type
        '                                                                                                  |  0:default 1:factory |                     |                     |setupData(50)~bit23  |
        '                                                                                                  |   factory password   |                     |                     |setupData(52)        |
        '                                                                                                  |    setupData(51)     |                     |                     |Extension of setup   |

        Dim sect(15) As String
        ' Replaces any previous list, so repeated calls always leave exactly 16 entries.
        ReDim sectList(sect.Length - 1)
        For cord As Integer = 0 To 15
            sect(cord) = "Servizio " & cord
        Next
        sectList(0) = New ModeList(sect(0), &H0)
        sectList(1) = New ModeList(sect(1), &H2)
        For cord As Integer = 2 To 15
            sectList(cord) = New ModeList(sect(cord), cord + 1)
        Next
    End Sub

    ''' <summary>
    ''' Returns True at the first match. The two fixed product keys are tried before the scan of
    ''' every installed product.
    ''' </summary>
    Public Function checkVisualC() As Boolean
        ' visual c++ 2008 
        Dim VCCCheck As Object = Microsoft.Win32.Registry.GetValue("HKEY_CLASSES_ROOT\Installer\Products\04583E7B553E3053FA7D36B5F2F2671E", "ProductName", Nothing)
        If VCCCheck IsNot Nothing Then
            Return True
        End If
        ' Visual C++ 2010  
        VCCCheck = Microsoft.Win32.Registry.GetValue("HKEY_CLASSES_ROOT\Installer\Products\D04BB691875110D32B98EBCF771AA1E1", "ProductName", Nothing)
        If VCCCheck IsNot Nothing Then
            Return True
        End If
        ' search EnumProduct
        Dim counter As UInteger = 0
        Dim key As Microsoft.Win32.RegistryKey
        Dim keyInstaller As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("Installer")
        key = keyInstaller.OpenSubKey("Products")
        keyInstaller.Close()
        Dim arrayAllInstall() As String = key.GetSubKeyNames
        While counter < arrayAllInstall.Length
            Dim keyProd As Microsoft.Win32.RegistryKey = key.OpenSubKey(arrayAllInstall(counter))
            Dim valueName As String = keyProd.GetValue("ProductName")
            keyProd.Close()
            ' Both substrings must appear, and Contains is case-sensitive.
            If valueName IsNot Nothing AndAlso valueName.Contains("Microsoft Visual C++") AndAlso valueName.Contains("Redistributable") Then
                key.Close()
                Return True
            End If
            counter += 1
        End While
        key.Close()
        Return False
    End Function


    ''' <summary>
    ''' The signature is checked first, so the plant id is never read from a file with a wrong
    ''' signature. On either failure the user sees a message and publicIdPlant keeps its
    ''' previous value.
    ''' </summary>
    Public Function checkOpenDb() As Boolean
        Dim retVal As Boolean
        retVal = checkSignature()
        If Not retVal Then
            MessageBox.Show("Firma del file non valida", "Message", _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Information)
            Return False
        End If
        retVal = loadPublicData()
        If Not retVal Then
            MessageBox.Show("Errore dati consistenza database", "Message", _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Information)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Any exception while reading the parameter counts as a mismatch. The comparison is exact
    ''' and case-sensitive, and a Nothing value never matches.
    ''' </summary>
    Public Function checkSignature() As Boolean
        Dim retVal As Boolean
        Dim signature As String
        Try
            signature = SqlTBParameters.loadParameter(GestioneDb.User_Setup.IdDbSignature)
            retVal = db_signature.Equals(signature)
        Catch ex As Exception
            retVal = False
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' IdPlant must parse as a UInt32, from 0 to 4294967295. Empty, negative, non-numeric or
    ''' larger text returns False and leaves publicIdPlant unchanged.
    ''' </summary>
    Public Function loadPublicData() As Boolean
        Dim data As String
        Try
            data = SqlTBParameters.loadParameter(GestioneDb.User_Setup.IdPlant)
            ShareData.publicIdPlant = UInt32.Parse(data)

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

End Module
