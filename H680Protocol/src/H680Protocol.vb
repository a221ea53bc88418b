' Wraps a native RFID setup library and the HID readers it serves. H680DevInfo pairs a discovered
' HID device's path and capabilities with plant and reader ids. ManDataSetup places the RfidSetup
' files under ./RfidMap and forwards setup reads and writes to the library. MessageSetup carries
' each command and its data in both hex-text and decoded form. A write sends the hex text of a
' MessageSetup to executeWrite, and a read turns the hex buffer filled by executeRead into bytes
' and characters in a new MessageSetup; single operations are judged by getError afterwards and
' report failure as Nothing.
Imports System.Runtime.InteropServices


#Region "Classes"


''' <summary>
''' Device entry for one reader, sharing the HID path and capabilities of the device it was built
''' from so packets can be sent to that path.
''' </summary>
Public Class H680DevInfo : Inherits HidDLL.DeviceInfo

    ''' <summary>
    ''' Plant and reader ids are fixed at construction and play no part in Equals.
    ''' </summary>
    Public ReadOnly idPlant As UInteger
    Public ReadOnly idReader As UShort
    Private descr As String
    ''' <summary>
    ''' True from construction until noFirstTime is called, and readable through _firstTime.
    ''' </summary>
    Private FirstTime As Boolean

    ''' <summary>
    ''' Prende percorso e capacità del dispositivo trovato, così i pacchetti gli si possono inviare.
    ''' </summary>
    Public Sub New(ByVal hid As HidDLL.DeviceInfo, ByVal plant As UInteger, ByVal reader As UShort)
        devicePathName = hid.devicePathName
        deviceCapabilities = hid.deviceCapabilities
        idPlant = plant
        idReader = reader
        FirstTime = True
    End Sub

    ''' <summary>
    ''' Sets the text that ToString returns; before this is called ToString returns Nothing.
    ''' </summary>
    Public Sub loadData(ByVal description As String)
        descr = description
    End Sub

    Public Sub noFirstTime()
        FirstTime = False
    End Sub

    Public Overrides Function ToString() As String
        Return descr
    End Function

    ''' <summary>
    ''' Two entries are equal when their device paths match, whatever their plant and reader ids;
    ''' any object that is not an H680DevInfo is unequal.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        If TypeOf obj Is H680DevInfo Then
            If devicePathName.Equals(DirectCast(obj, H680DevInfo).devicePathName) Then
                Return True
            End If
        End If
        Return False
    End Function

    Public ReadOnly Property _firstTime() As Boolean
        Get
            Return FirstTime
        End Get
    End Property

End Class

''' <summary>
''' Gateway to the native setup library: the constructors put its files in ./RfidMap, and each
''' method forwards to one export and wraps the outcome in a MessageSetup or returns the native
''' code.
''' </summary>
Public Class ManDataSetup

    ''' <summary>
    ''' Codes from getError are cast to this enum, so 0 maps to operationSuccessfully and 1 to
    ''' operationNotSuccessfully.
    ''' </summary>
    Public Enum MessageResult
        operationSuccessfully
        operationNotSuccessfully
    End Enum

    ''' <summary>
    ''' Relative library path: every import below loads RfidSetup.dll from the RfidMap folder on its
    ''' first call, so the files must already be there, which a constructor arranges.
    ''' </summary>
    Const dll As String = "RfidMap\RfidSetup.dll"
    <DllImport(dll, CallingConvention:=CallingConvention.StdCall, EntryPoint:="writeAllSetup")> _
    Private Shared Function writeAllSetup(ByRef data As String) As Integer
    End Function
    <DllImport(dll, CallingConvention:=CallingConvention.StdCall, EntryPoint:="readAllSetup")> _
    Private Shared Function readAllSetup(ByRef data As String) As MessageResult
    End Function
    <DllImport(dll, CallingConvention:=CallingConvention.StdCall, EntryPoint:="getListCommand")> _
    Private Shared Function getListCommand() As String
    End Function
    <DllImport(dll, CallingConvention:=CallingConvention.StdCall, EntryPoint:="executeRead")> _
    Private Shared Function executeRead(ByRef m1 As String, ByRef m2 As String, ByRef ret As String, ByVal len As Integer, ByRef type As SetupCommand.DefinitionType) As Integer
    End Function
    <DllImport(dll, CallingConvention:=CallingConvention.StdCall, EntryPoint:="executeWrite")> _
    Private Shared Function executeWrite(ByRef m1 As String, ByRef m2 As String, ByVal len As Integer, ByRef type As SetupCommand.DefinitionType) As Integer
    End Function
    <DllImport(dll, CallingConvention:=CallingConvention.StdCall, EntryPoint:="getError")> _
    Private Shared Function getError() As Integer
    End Function
    <DllImport(dll, CallingConvention:=CallingConvention.StdCall, EntryPoint:="lengthSetup")> _
    Private Shared Function lengthSetup() As Integer
    End Function

    <DllImport(dll, CallingConvention:=CallingConvention.StdCall, EntryPoint:="getTypeData")> _
    Private Shared Function getTypeData(ByRef m1 As String) As SetupCommand.DefinitionType
    End Function

    ''' <summary>
    ''' Creates ./RfidMap and extracts the four embedded RfidSetup files into it only when
    ''' createDirectory does not report that the folder already existed; an existing folder is left
    ''' as it is, even with files missing from it.
    ''' </summary>
    Public Sub New()
        Dim res As DataUtility.FileUtility.CreateDirectoryMessage = DataUtility.FileUtility.createDirectory("./RfidMap")
        Dim Report As DataUtility.ExtractData = New DataUtility.ExtractData()
        If (Not (res = DataUtility.FileUtility.CreateDirectoryMessage.DirectoryAlreadyExist)) Then
            Report.EsportaRisorsaFromProject(System.Reflection.Assembly.GetExecutingAssembly(), "H680Protocol.RfidSetup.dll", "./RfidMap/RfidSetup.dll")
            Report.EsportaRisorsaFromProject(System.Reflection.Assembly.GetExecutingAssembly(), "H680Protocol.RfidSetup.exp", "./RfidMap/RfidSetup.exp")
            Report.EsportaRisorsaFromProject(System.Reflection.Assembly.GetExecutingAssembly(), "H680Protocol.RfidSetup.lib", "./RfidMap/RfidSetup.lib")
            Report.EsportaRisorsaFromProject(System.Reflection.Assembly.GetExecutingAssembly(), "H680Protocol.RfidSetup.pdb", "./RfidMap/RfidSetup.pdb")
        End If
    End Sub


    ''' <summary>
    ''' Copies the RfidSetup files from path\RfidMap into ./RfidMap, overwriting existing copies;
    ''' when path\RfidMap does not exist a plain Exception is thrown.
    ''' </summary>
    Public Sub New(ByRef path As String)
        Dim isExist As Boolean = DataUtility.FileUtility.isExistDirectory(path & "\RfidMap")
        If isExist Then
            Dim res As DataUtility.FileUtility.CreateDirectoryMessage = DataUtility.FileUtility.createDirectory("./RfidMap")
            ' path is ByRef, so the caller's variable comes back with \RfidMap appended.
            path = path & "\RfidMap"
            Dim f() As String = DataUtility.FileUtility.getAllFiles(path)
            ' Each name from getAllFiles must be one of the four RfidSetup file names; the first
            ' other name throws, and files copied before it stay in place.
            For Each strName As String In f
                If ("RfidSetup.dll".Equals(strName)) Then
                    DataUtility.FileUtility.copyFile(path & "\RfidSetup.dll", "./RfidMap\RfidSetup.dll", True)
                ElseIf ("RfidSetup.exp".Equals(strName)) Then
                    DataUtility.FileUtility.copyFile(path & "\RfidSetup.exp", "./RfidMap\RfidSetup.exp", True)
                ElseIf ("RfidSetup.lib".Equals(strName)) Then
                    DataUtility.FileUtility.copyFile(path & "\RfidSetup.lib", "./RfidMap\RfidSetup.lib", True)
                ElseIf ("RfidSetup.pdb".Equals(strName)) Then
                    DataUtility.FileUtility.copyFile(path & "\RfidSetup.pdb", "./RfidMap\RfidSetup.pdb", True)
                Else
                    Throw New Exception
                End If

            Next
        Else
            Throw New Exception
        End If
    End Sub

    ''' <summary>
    ''' Passes the command and hex text of mSW, with the hex length as len; e.g. text "AB" becomes
    ''' "4142" and len 4. The native return value is ignored and success is read from getError
    ''' instead.
    ''' </summary>
    Public Function writeSetup(ByRef mSW As MessageSetup) As MessageSetup
        Dim type As SetupCommand.DefinitionType = SetupCommand.DefinitionType.noType
        Dim mess As String = mSW.dataValueString
        Dim res As Integer = executeWrite(mSW.command, mess, mess.Length, type)
        Dim rForS As MessageResult = CType(getError(), MessageResult)

        If (rForS = MessageResult.operationSuccessfully) Then

            ' On success only the type reported back by the library is kept; length is -1 and
            ' there is no data.
            Return New MessageSetup(type, -1, Nothing)
        End If

        Return Nothing

    End Function

    Public Function readSetup(ByRef mSW As MessageSetup) As MessageSetup
        ' Fixed buffers of '0' characters: 20 for the raw read and 40 for the hex result, i.e. 20
        ' bytes at two hex digits each; 20 is passed as the length.
        Dim rawRead As String = New String("0", 20)
        Dim type As SetupCommand.DefinitionType = SetupCommand.DefinitionType.noType
        Dim mess As String = New String("0", 40)
        ' The returned length sizes the byte array of the resulting MessageSetup, while its text
        ' comes from decoding mess pair by pair.
        Dim len As Integer = executeRead(mSW.command, rawRead, mess, 20, type)

        Dim rForS As MessageResult = CType(getError(), MessageResult)

        If (rForS = MessageResult.operationSuccessfully) Then
            ' lenDataWrite of the result is the number of decoded characters, 20 for the
            ' 40-character buffer, rather than len.
            Return New MessageSetup(type, len, mess)
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Asks the library for the data type of a command; the result carries only that type, with
    ''' length -1 and no data.
    ''' </summary>
    Public Function getDataType(ByRef cmd As String) As MessageSetup
        Dim type As SetupCommand.DefinitionType = getTypeData(cmd)
        Dim rForS As MessageResult = CType(getError(), MessageResult)
        If rForS = MessageResult.operationSuccessfully Then
            Return New MessageSetup(type, -1, Nothing)
        End If
        Return Nothing
    End Function

    Public Function readAllDataSetup() As MessageSetup
        ' Buffer of twice the setup length plus one, filled with '2'; e.g. lengthSetup returning
        ' 10 gives 21 characters.
        Dim len As Integer = (lengthSetup() * 2) + 1
        Dim data As String = New String("2", len)
        ' The native result is taken as the byte count for the MessageSetup; zero or below yields
        ' Nothing.
        len = CType(readAllSetup(data), Integer)
        If (len > 0) Then Return New MessageSetup(SetupCommand.DefinitionType.setupArrayType, len, data)
        Return Nothing
    End Function

    ''' <summary>
    ''' Sends the hex string of mSW unchanged and returns the native code as it is, without
    ''' consulting getError.
    ''' </summary>
    Public Function writeAllDataSetup(ByRef mSW As MessageSetup) As Integer
        Dim mess As String = mSW.dataValueString
        Dim ress As Integer = writeAllSetup(mess)
        Return ress
    End Function

    Public Function lengthDataSetup() As Integer
        Return lengthSetup()
    End Function
End Class

''' <summary>
''' Classe contenente la definizione del messggio utilizzato per accedere ai dati della tessera
''' </summary>
''' <remarks></remarks>
Public Class MessageSetup

    ''' <summary>
    ''' Type reported by the library; noType for messages built from a command, text or bytes.
    ''' </summary>
    Private typeDef As SetupCommand.DefinitionType
    ''' <summary>
    ''' -1 when no data was given; otherwise the length of value once construction ends.
    ''' </summary>
    Private lenWrite As Integer
    ''' <summary>
    ''' Hex text for the text and byte constructors, decoded characters for the hex-decoding
    ''' constructor.
    ''' </summary>
    Private value As String
    ''' <summary>
    ''' Hex text as received or as produced by encoding; Nothing for the command-only and byte
    ''' constructors.
    ''' </summary>
    Private value1 As String
    Private cmd As String
    ''' <summary>
    ''' Filled only by the hex-decoding constructor; Nothing otherwise.
    ''' </summary>
    Private dataBytes() As Byte

    ''' <summary>
    ''' Costruttore
    ''' </summary>
    ''' <param name="tD">Tipo di tessera riscontrata</param>
    ''' <param name="len">Lunghezza del dato nella struttera in caso di scrittura</param>
    ''' <param name="data">Array Byte contenente l'intera struttura</param>
    ''' <remarks>Convertitore integrato</remarks>
    Public Sub New(ByRef tD As SetupCommand.DefinitionType, ByRef len As Integer, ByRef data As String)
        typeDef = tD
        lenWrite = len
        value1 = data
        ' With data present, hex pairs are decoded into dataBytes and value and the length becomes
        ' the decoded character count; with Nothing, len is kept (-1 from writeSetup and
        ' getDataType) and value and dataBytes stay Nothing.
        If data IsNot Nothing Then
            convertDataStringHexByte(data, len)
            lenWrite = value.Length
        End If

    End Sub

    ''' <summary>
    ''' Encodes the text as uppercase hex by character code: "AB" gives "4142" with lenDataWrite 4,
    ''' and both dataValueString and dataValueStringHex return that hex.
    ''' </summary>
    Public Sub New(ByRef cmd As String, ByRef data As String)
        typeDef = SetupCommand.DefinitionType.noType
        Me.cmd = cmd
        value = convertDataByteStringHex(data)
        value1 = value
        lenWrite = value.Length
    End Sub

    ''' <summary>
    ''' Command only, with no data and length -1, the form readSetup takes.
    ''' </summary>
    Public Sub New(ByRef cmd As String)
        typeDef = SetupCommand.DefinitionType.noType
        Me.cmd = cmd
        value = Nothing
        value1 = Nothing
        lenWrite = -1
    End Sub

    ''' <summary>
    ''' Costruttore
    ''' </summary>
    ''' <param name="data">Array di Byte contenente i dati</param>
    ''' <remarks>Convertitore integrato</remarks>
    Public Sub New(ByRef data() As Byte)
        typeDef = SetupCommand.DefinitionType.noType
        ' The command field stays Nothing here; only value is set, to the bytes in hex, e.g. bytes
        ' 10 and 255 give "0AFF".
        cmd = cmd
        value = Nothing
        value1 = Nothing
        lenWrite = -1
        value = convertDataByteStringHex(data)
    End Sub

    ''' <summary>
    ''' Convertitore da stringa ad array Byte
    ''' </summary>
    ''' <param name="data">Oggetto da convertire</param>
    ''' <returna>Array di Byte convertiti</returna>
    ''' <remarks></remarks>
    Private Function convertDataByteStringHex(ByRef data As Object) As Object
        ' Strings are encoded by character code and byte arrays by byte value, each with at least
        ' two uppercase hex digits (codes above 255 take more); any other type gives an empty
        ' string.
        Dim toHex As Integer
        Dim hexResult As String = ""
        If TypeOf data Is String Then
            For Each v As Char In DirectCast(data, String).ToCharArray
                toHex = Convert.ToInt32(v)
                hexResult += String.Format("{0:X2}", toHex)
            Next
        Else
            If data.GetType Is GetType(Byte()) Then
                For Each v As Byte In DirectCast(data, Byte())
                    toHex = Convert.ToInt32(v)
                    hexResult += String.Format("{0:X2}", toHex)
                Next
            End If
        End If
        Return hexResult
    End Function

    ''' <summary>
    ''' Convertitore da array Byte a stringa in Chars grezza(da convertire nelle due cifre esadecimali)
    ''' </summary>
    ''' <param name="data">Array di Byte</param>
    ''' <param name="len">Lunghezza array</param>
    ''' <remarks></remarks>
    Private Sub convertDataStringHexByte(ByRef data As String, ByRef len As Integer)
        ' dataBytes is sized from len, and the loop runs once per pair of hex digits in data: each
        ' pair is parsed through Val("&h" & pair) and also appended to value as a character, so
        ' "4142" gives bytes 65 and 66 and value "AB"; an odd final digit is parsed on its own.
        Dim dim1 As Integer = len - 1
        ReDim dataBytes(0 To dim1)
        Dim cont As Integer = 0
        value = ""
        For h As Integer = 1 To data.Length Step 2
            dataBytes(cont) = Val("&h" & Mid(data, h, 2))
            value = String.Concat(value, ChrW(dataBytes(cont)))
            cont += 1
        Next
    End Sub

    ''' <summary>
    ''' Convertitore data in Chars aggiungenti trentadue
    ''' </summary>
    ''' <param name="data">Stringa</param>
    ''' <remarks></remarks>
    Private Function allDataAsciiTableRange(ByRef data As String) As Char()
        ' Characters below '0' are shifted up by 48, so code 1 becomes '1' and a space (32)
        ' becomes 'P'; all others are copied unchanged.
        Dim b As Char() = data.ToCharArray()
        Dim ch As Char() = New Char(b.Length - 1) {}
        For i As Integer = 0 To b.Length - 1
            If (b(i) < "0"c) Then
                ch(i) = ChrW(Asc(b(i)) + CByte(48))
            Else
                ch(i) = b(i)
            End If
        Next
        Return ch
    End Function

    ''' <summary>
    ''' Tipo di dati
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property typeData As SetupCommand.DefinitionType
        Get
            Return typeDef
        End Get
    End Property

    Public ReadOnly Property command As String
        Get
            Return cmd
        End Get
    End Property

    ''' <summary>
    ''' Lunghezza del dato letto
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property lenDataWrite As Integer
        Get
            Return lenWrite
        End Get
    End Property

    ''' <summary>
    ''' Stringa del dato da scrivere o letto
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property dataValueString As String
        Get
            Return value
        End Get
    End Property

    ''' <summary>
    ''' Stringa del dato da scrivere in caso pagina minore del tre
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property dataValueStringAsciiTable As String
        Get
            ' Same text as dataValueString with the shift below '0' applied.
            Return New String(allDataAsciiTableRange(value))
        End Get
    End Property

    ''' <summary>
    ''' Array di Charm del dato da scrivere in caso pagina minore del tre 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property dataValueCharsAsciiTable As Char()
        Get
            Return allDataAsciiTableRange(value)
        End Get
    End Property

    Public ReadOnly Property dataValueChars As Char()
        Get
            ' Characters of value: hex digits or decoded characters, depending on the constructor
            ' used.
            Return value.ToCharArray
        End Get
    End Property

    Public ReadOnly Property dataValueBytes As Byte()
        Get
            ' Nothing unless the object was built from hex text.
            Return dataBytes
        End Get
    End Property

    Public ReadOnly Property dataValueStringHex As String
        Get
            ' Hex form as passed to or produced by the constructor.
            Return value1
        End Get
    End Property

End Class

#End Region

#Region "Resources"
Namespace My.Resources

    ''' <summary>
    '''  Classe di risorse fortemente tipizzata per la ricerca di stringhe localizzate.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Restituisce l'istanza di ResourceManager nella cache utilizzata da questa classe.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Created on first access for the H680Protocol.Resources set in this assembly,
                ' then reused for every later access.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("H680Protocol.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Esegue l'override della proprietà CurrentUICulture del thread corrente per tutte le
        '''  ricerche di risorse eseguite utilizzando questa classe di risorse fortemente tipizzata.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                ' Nothing until set.
                Return resourceCulture
            End Get
            Set(ByVal Value As Global.System.Globalization.CultureInfo)
                resourceCulture = Value
            End Set
        End Property
    End Module
End Namespace
#End Region
#Region "Settings"
Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' Wrapped by Synchronized so the single shared instance can be used from several threads.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                   ' Checked again inside the lock so the Shutdown handler is attached once only;
                   ' it saves settings when SaveMySettingsOnExit is set.
                   If Not addedHandler Then
                        SyncLock addedHandlerLockObject
                            If Not addedHandler Then
                                AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                                addedHandler = True
                            End If
                        End SyncLock
                    End If
#End If
                Return defaultInstance
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.H680Protocol.My.MySettings
            Get
                ' Same shared instance that MySettings.Default returns.
                Return Global.H680Protocol.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
#End Region
