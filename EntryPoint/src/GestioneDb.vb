' Defines the user database schema as nested classes. Each class holds a table's name, its column
' names, its table-qualified names, its column positions and its Create Table script, and
' SqlStrings gathers those scripts to build a new file. Two DbSdf instances are kept: dbUser for a
' user database chosen by path, and dbApplication for dbFile.sdf, which openApplicationDb restores
' from an embedded resource of the assembly when the file is missing. newDbUser and openUserDb
' close any open user connection, set the path and load configuration before they open a
' connection. The setup getters and setters query the KeyValue table through dbApplication, so
' they rely on the path and connection that openApplicationDb sets up. Failures are kept in
' errorMessage for _getErrorMessage, and the getters fall back to fixed defaults when a stored
' value is missing or does not convert.
Imports System.Data.SqlServerCe
Imports ManagementDbFile

Partial Public Class GestioneDb
    ''' <summary>
    ''' Describes the UserCardRelations table, which links UserList and CardList ids with optional
    ''' start and stop texts and descriptions. Every table class below repeats this pattern of
    ''' constants, a position enum, a private name array and a Create Table script.
    ''' </summary>
    Public Class Table_UserCardRelations
        Public Const tableName As String = "UserCardRelations"
        Public Const idUL As String = "IdUL"
        Public Const idCL As String = "IdCL"
        Public Const startTime As String = "StartTime"
        Public Const stopTime As String = "StopTime"
        Public Const startTimeDescription As String = "StartDescription"
        Public Const stopTimeDescription As String = "StopDescription"
        ''' <summary>
        ''' The nameTWC constants are table-qualified column names for joins: tableName &amp; "."
        ''' &amp; idUL gives "UserCardRelations.IdUL". nameTWAC gives "UserCardRelations.*" to
        ''' select every column of this table.
        ''' </summary>
        Public Const nameTWCIdUL As String = tableName & "." & idUL
        Public Const nameTWCIdCL As String = tableName & "." & idCL
        Public Const nameTWCStartTime As String = tableName & "." & startTime
        Public Const nameTWCStopTime As String = tableName & "." & stopTime
        Public Const nameTWCStartTimeDescription As String = tableName & "." & startTimeDescription
        Public Const nameTWCStopTimeDescription As String = tableName & "." & stopTimeDescription
        Public Const nameTWAC As String = tableName & ".*"
        ''' <summary>
        ''' Each ColumnsPosition value is the index of its column in allData and in the Create Table
        ''' script, so idUL = 0 and stopTimeDescription = 5. Keep the enum, allData and the script
        ''' in the same order when adding a column.
        ''' </summary>
        Public Enum ColumnsPosition As Integer
            idUL
            idCL
            startTime
            stopTime
            startTimeDescription
            stopTimeDescription
        End Enum

        ''' <summary>
        ''' Shared name list in column order. It is private, so callers only receive copies through
        ''' _AllColumnsName.
        ''' </summary>
        Private Shared allData() As String = New String() {idUL, idCL, startTime, stopTime, startTimeDescription, stopTimeDescription}
        Public Shared ReadOnly Property _AllColumnsName As String()
            Get
                ' Array.Clone makes a shallow copy, so a caller that replaces an element of the
                ' returned array does not change allData for later callers.
                Return CType(allData.Clone(), String())
            End Get
        End Property

        Public Shared ReadOnly Property columnCount As Integer
            Get
                ' Reads allData directly, so it gives 6 here, one for each ColumnsPosition value.
                Return allData.Length
            End Get
        End Property

        ''' <summary>
        ''' Both id columns are nvarchar(32) references, so UserList and CardList must exist before
        ''' this script runs. The start and stop values are stored as text of up to 20 characters,
        ''' not as a date type.
        ''' </summary>
        Private Shared SqlUserCardRelations As String = "Create Table " & tableName & _
                                            "(" & _
                                                    idUL & " nvarchar(32) references " & Table_UserList.tableName & "(" & Table_UserList.id & ")" & ", " & _
                                                    idCL & " nvarchar(32) references " & Table_CardList.tableName & "(" & Table_CardList.id & ")" & ", " & _
                                                    startTime & " nvarchar(20) default null, " & _
                                                    stopTime & " nvarchar(20) default null, " & _
                                                    startTimeDescription & " nvarchar(200) default null, " & _
                                                    stopTimeDescription & " nvarchar(200) default null" & _
                                                ");"
        Public Shared ReadOnly Property _SqlUserCardRelations As String
            Get
                ' String.Clone returns the same instance, and because strings are immutable,
                ' sharing it cannot alter the stored script.
                Return CStr(SqlUserCardRelations.Clone)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Describes the LoggerCard table, where a row holds a card id, an operation value id, an
    ''' integer operation type and the operation time as text.
    ''' </summary>
    Public Class Table_LoggerCard
        Public Const tableName As String = "LoggerCard"
        Public Const idCL As String = "IdCL"
        Public Const iDOperationValue As String = "iDOperationValue"
        Public Const operationType As String = "OperationType"
        Public Const operationTime As String = "OperationTime"
        Public Const nameTWCIdCL As String = tableName & "." & idCL
        Public Const nameTWCOperationType As String = tableName & "." & operationType
        Public Const nameTWCOperationTime As String = tableName & "." & operationTime
        Public Const nameTWCOperationValue As String = tableName & "." & iDOperationValue
        Public Const nameTWAC As String = tableName & ".*"
        ''' <summary>
        ''' The positions match allData: idCL = 0, IDOperationValue = 1, OperationType = 2 and
        ''' OperationTime = 3. The enum members differ from the constants only in casing.
        ''' </summary>
        Public Enum ColumnsPosition As Integer
            idCL
            IDOperationValue
            OperationType
            OperationTime
        End Enum

        Private Shared allData() As String = New String() {idCL, iDOperationValue, operationType, operationTime}
        Public Shared ReadOnly Property _AllColumnsName As String()
            Get
                Return CType(allData.Clone(), String())
            End Get
        End Property

        Public Shared ReadOnly Property columnCount As Integer
            Get
                Return allData.Length
            End Get
        End Property

        ''' <summary>
        ''' Names are bracketed here. OperationType and OperationTime are NOT NULL, so an insert
        ''' must supply both, and IdCL must be null or match an existing CardList id.
        ''' </summary>
        Private Shared SqlLoggerCard As String = "Create Table " & tableName & _
                                            " (" & _
                                                "[" & idCL & "]" & " nvarchar(32)" & " references " & Table_CardList.tableName & "(" & Table_CardList.id & ")" & ", " & _
                                                "[" & iDOperationValue & "] nvarchar(32)" & ", " & _
                                                "[" & operationType & "] int NOT NULL" & ", " & _
                                                "[" & operationTime & "] nvarchar(20) NOT NULL" & _
                                            ");"
        Public Shared ReadOnly Property _SqlLoggerCard As String
            Get
                Return CStr(SqlLoggerCard.Clone)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Describes the OperationCard table, which holds key, type and value text for each operation
    ''' id and field id. Its script has no references clause.
    ''' </summary>
    Public Class Table_OperationCard
        Public Const tableName As String = "OperationCard"
        Public Const idOC As String = "idOperation"
        Public Const IdField As String = "IdField"
        Public Const KeyData As String = "KeyData"
        Public Const TypeData As String = "TypeData"
        Public Const ValueData As String = "ValueData"
        Public Const nameTWCIdOC As String = tableName & "." & idOC
        Public Const nameTWCIdField As String = tableName & "." & IdField
        Public Const nameTWCKeyData As String = tableName & "." & KeyData
        Public Const nameTWCTypeData As String = tableName & "." & TypeData
        Public Const nameTWCValueData As String = tableName & "." & ValueData
        Public Const nameTWAC As String = tableName & ".*"
        ''' <summary>
        ''' The positions run from idOperation = 0 to valueData = 4, in the same order as allData.
        ''' </summary>
        Public Enum ColumnsPosition As Integer
            idOperation
            iDField
            keyData
            typeData
            valueData
        End Enum

        Private Shared allData() As String = New String() {idOC, IdField, KeyData, TypeData, ValueData}
        Public Shared ReadOnly Property _AllColumnsName As String()
            Get
                Return CType(allData.Clone(), String())
            End Get
        End Property

        Public Shared ReadOnly Property columnCount As Integer
            Get
                Return allData.Length
            End Get
        End Property

        ''' <summary>
        ''' Every column except idOperation is NOT NULL and limited to 40 characters, so an insert
        ''' must give IdField, KeyData, TypeData and ValueData.
        ''' </summary>
        Private Shared SqlOperationCard As String = "CREATE TABLE " & "[" & tableName & "]" & _
                                            "(" & _
                                                "[" & idOC & "]" & " [nvarchar](32), " & _
                                                "[" & IdField & "]" & " [nvarchar](40) NOT NULL, " & _
                                                "[" & KeyData & "]" & " [nvarchar](40) NOT NULL, " & _
                                                "[" & TypeData & "]" & " [nvarchar](40) NOT NULL, " & _
                                                "[" & ValueData & "]" & " [nvarchar](40) NOT NULL" & _
                                            ");"
        Public Shared ReadOnly Property _SqlOperationCard As String
            Get
                Return CStr(SqlOperationCard.Clone)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Describes the link table between ClassList and ServiceList. Both columns are smallint
    ''' references, so both target tables must exist before this script runs.
    ''' </summary>
    Public Class Table_ServiceClassRelations
        Public Const tableName As String = "ServiceClassRelations"
        Public Const idClass As String = "IdClass"
        Public Const idService As String = "IdService"
        Public Const nameTWCIdClass As String = tableName & "." & idClass
        Public Const nameTWCIdService As String = tableName & "." & idService
        Public Const nameTWAC As String = tableName & ".*"
        Public Enum ColumnsPosition As Integer
            IdClass
            IdService
        End Enum

        Private Shared allData() As String = New String() {idClass, idService}
        ''' <summary>
        ''' This class has no columnCount; the length of the returned copy, which is 2, serves the
        ''' same purpose.
        ''' </summary>
        Public Shared ReadOnly Property _AllColumnsName As String()
            Get
                Return CType(allData.Clone, String())
            End Get
        End Property

        Private Shared sql As String = "Create Table " & tableName & " (" & _
                        idClass & " smallint references " & Table_ClassList.tableName & "(" & Table_ClassList.id & ")" & _
                        ", " & _
                        idService & " smallint references " & Table_ServiceList.tableName & "(" & Table_ServiceList.Id & ")" & _
                        ");"
        Public Shared ReadOnly Property _SqlServiceClassRelations As String
            Get
                Return CStr(sql.Clone)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Describes the ServiceList table. Its smallint Id primary key is the target of the references
    ''' in ServiceClassRelations and ServiceReaderRelations.
    ''' </summary>
    Public Class Table_ServiceList
        Public Const tableName As String = "ServiceList"
        Public Const Id As String = "Id"
        Public Const Name As String = "Name"
        Public Const description As String = "Description"
        Public Const nameTWCId As String = tableName & "." & Id
        Public Const nameTWCName As String = tableName & "." & Name
        Public Const nameTWCDescription As String = tableName & "." & description
        Public Const nameTWAC As String = tableName & ".*"
        Public Enum ColumnsPosition As Integer
            Id
            Name
            Description
        End Enum

        Private Shared allData() As String = New String() {Id, Name, description}
        Public Shared ReadOnly Property _AllColumnsName As String()
            Get
                Return CType(allData.Clone, String())
            End Get
        End Property

        ''' <summary>
        ''' Name and Description are both required and limited to 50 characters each.
        ''' </summary>
        Private Shared SqlServiceList As String = "CREATE TABLE " & tableName & _
                                            "(" & _
                                                Id & " smallint PRIMARY KEY" & _
                                                ", " & Name & " nvarchar(50) NOT NULL" & _
                                                ", " & description & " nvarchar(50) NOT NULL" & _
                                            ");"
        Public Shared ReadOnly Property _SqlServiceList As String
            Get
                Return CStr(SqlServiceList.Clone)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Describes the link table between ServiceList and ReaderList, which are joined by smallint
    ''' ids.
    ''' </summary>
    Public Class Table_ServiceReaderRelations
        Public Const tableName As String = "ServiceReaderRelations"
        Public Const IdService As String = "IdService"
        Public Const IdReader As String = "IdReader"
        Public Const nameTWCIdService As String = tableName & "." & IdService
        Public Const nameTWCIdReader As String = tableName & "." & IdReader
        Public Const nameTWAC As String = tableName & ".*"
        Public Enum ColumnsPosition As Integer
            IdService
            IdReader
        End Enum

        Private Shared allData() As String = New String() {IdService, IdReader}
        Public Shared ReadOnly Property _AllColumnsName As String()
            Get
                Return CType(allData.Clone, String())
            End Get
        End Property

        Private Shared SqlSRRelations As String = "Create Table " & tableName & " (" & _
                        IdService & " smallint references " & Table_ServiceList.tableName & "(" & Table_ServiceList.Id & ")" & _
                        ", " & _
                        IdReader & " smallint references " & Table_ReaderList.tableName & "(" & Table_ReaderList.Id & ")" & _
                        ");"
        ''' <summary>
        ''' Although this property shares the name _SqlServiceList with the one in
        ''' Table_ServiceList, it returns the ServiceReaderRelations script. SqlStrings reaches it
        ''' as Table_ServiceReaderRelations._SqlServiceList.
        ''' </summary>
        Public Shared ReadOnly Property _SqlServiceList As String
            Get
                Return CStr(SqlSRRelations.Clone)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Describes the link table between ClassList and RangeTime. The constants idClassList and
    ''' idRangeTime stand for the columns IdCL and IdRT.
    ''' </summary>
    Public Class Table_RRRelations
        Public Const tableName As String = "RRRelations"
        Public Const idClassList As String = "IdCL"
        Public Const idRangeTime As String = "IdRT"
        Public Const nameTWCIdClassList As String = tableName & "." & idClassList
        Public Const nameTWCIdRangeTime As String = tableName & "." & idRangeTime
        Public Const nameTWAC As String = tableName & ".*"
        Public Enum ColumnsPosition As Integer
            IdClassList
            idRangeTime
        End Enum

        Private Shared allData() As String = New String() {idClassList, idRangeTime}
        Public Shared ReadOnly Property _AllColumnsName As String()
            Get
                Return CType(allData.Clone(), String())
            End Get
        End Property

        ''' <summary>
        ''' The field is named SqlUserList, but it holds the RRRelations script, which references
        ''' ClassList and RangeTime.
        ''' </summary>
        Private Shared SqlUserList As String = "Create Table " & _
                                            tableName & "(" & _
                                            idClassList & " smallint references " & Table_ClassList.tableName & "(" & Table_ClassList.id & ")" & ", " & _
                                            idRangeTime & " smallint references " & Table_RangeTime.tableName & "(" & Table_RangeTime.id & ")" & _
                                            ");"
        Public Shared ReadOnly Property _SqlRRRelations As String
            Get
                Return CStr(SqlUserList.Clone)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Describes the RangeTime table: seven bit flags for the weekdays and two time windows, each
    ''' with a start and an end hour and minute stored as two-character text.
    ''' </summary>
    Public Class Table_RangeTime
        Public Const tableName As String = "RangeTime"
        Public Const id As String = "Id"
        Public Const description As String = "Description"
        Public Const mon As String = "mon"
        Public Const tue As String = "tue"
        Public Const wed As String = "wed"
        Public Const thu As String = "thu"
        Public Const fri As String = "fri"
        Public Const sat As String = "sat"
        Public Const sun As String = "sun"
        Public Const startH0 As String = "startH0"
        Public Const startM0 As String = "startM0"
        Public Const endH0 As String = "endH0"
        Public Const endM0 As String = "endM0"
        Public Const startH1 As String = "startH1"
        Public Const startM1 As String = "startM1"
        Public Const endH1 As String = "endH1"
        Public Const endM1 As String = "endM1"
        Public Const nameTWCId As String = tableName & "." & id
        Public Const nameTWCDescription As String = tableName & "." & description
        Public Const nameTWCMon As String = tableName & "." & mon
        Public Const nameTWCTue As String = tableName & "." & tue
        Public Const nameTWCWed As String = tableName & "." & wed
        Public Const nameTWCThu As String = tableName & "." & thu
        Public Const nameTWCFri As String = tableName & "." & fri
        Public Const nameTWCSat As String = tableName & "." & sat
        Public Const nameTWCSun As String = tableName & "." & sun
        Public Const nameTWCStartH0 As String = tableName & "." & startH0
        Public Const nameTWCStartM0 As String = tableName & "." & startM0
        Public Const nameTWCEndH0 As String = tableName & "." & endH0
        Public Const nameTWCEndM0 As String = tableName & "." & endM0
        Public Const nameTWCStartH1 As String = tableName & "." & startH1
        Public Const nameTWCStartM1 As String = tableName & "." & startM1
        Public Const nameTWCEndH1 As String = tableName & "." & endH1
        Public Const nameTWCEndM1 As String = tableName & "." & endM1
        Public Const nameTWAC As String = tableName & ".*"
        ''' <summary>
        ''' The positions run from id = 0 and description = 1, through mon = 2 to sun = 8, to
        ''' startH0 = 9 through endM1 = 16. That gives 17 columns in the same order as allData.
        ''' </summary>
        Public Enum ColumnsPosition As Integer
            id
            description
            mon
            tue
            wed
            thu
            fri
            sat
            sun
            startH0
            startM0
            endH0
            endM0
            startH1
            startM1
            endH1
            endM1
        End Enum

        Private Shared allData() As String = New String() {id, description, mon, tue, wed, thu, fri, sat, sun, startH0, startM0, endH0, endM0, startH1, startM1, endH1, endM1}
        Public Shared ReadOnly Property _AllColumnsName As String()
            Get
                Return CType(allData.Clone, String())
            End Get
        End Property

        ''' <summary>
        ''' Unlike the other scripts, this one is a Public Const and SqlStrings uses it directly.
        ''' All 7 day flags and 8 time parts are NOT NULL, so an insert must give all 15 of them,
        ''' while description may be null.
        ''' </summary>
        Public Const SqlRangeTime As String = "Create Table " & tableName & " (" & _
                    id & " smallint PRIMARY KEY" & _
                    ", " & description & " nvarchar(50)" & _
                    ", " & mon & " bit not null" & _
                    ", " & tue & " bit not null" & _
                    ", " & wed & " bit not null" & _
                    ", " & thu & " bit not null" & _
                    ", " & fri & " bit not null" & _
                    ", " & sat & " bit not null" & _
                    ", " & sun & " bit not null" & _
                    ", " & startH0 & " nvarchar(2) not null" & _
                    ", " & startM0 & " nvarchar(2) not null" & _
                    ", " & endH0 & " nvarchar(2) not null" & _
                    ", " & endM0 & " nvarchar(2) not null" & _
                    ", " & startH1 & " nvarchar(2) not null" & _
                    ", " & startM1 & " nvarchar(2) not null" & _
                    ", " & endH1 & " nvarchar(2) not null" & _
                    ", " & endM1 & " nvarchar(2) not null" & _
                    ");"
        Public Shared ReadOnly Property _SqlRangeTime As String
            Get
                Return CStr(SqlRangeTime.Clone)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Describes the Resources table, which holds key, type and value text for each reader and
    ''' resource id. The column names differ from the constant names; for example, key maps to
    ''' KeyData and idReader maps to Id_reader.
    ''' </summary>
    Public Class Table_Resources
        Public Const tableName As String = "Resources"
        Public Const idReader As String = "Id_reader"
        Public Const idResource As String = "Id_resource"
        Public Const key As String = "KeyData"
        Public Const type As String = "TypeData"
        Public Const value As String = "ValueData"
        Public Const nameTWCIdReader As String = tableName & "." & idReader
        Public Const nameTWCIdResource As String = tableName & "." & idResource
        Public Const nameTWCKey As String = tableName & "." & key
        Public Const nameTWCType As String = tableName & "." & type
        Public Const nameTWCValue As String = tableName & "." & value
        Public Const nameTWAC As String = tableName & ".*"
        Public Enum ColumnsPosition As Integer
            idReader
            idResource
            key
            type
            value
        End Enum

        Private Shared allData() As String = New String() {idReader, idResource, key, type, value}
        Public Shared ReadOnly Property _AllColumnsName As String()
            Get
                Return CType(allData.Clone(), String())
            End Get
        End Property

        ''' <summary>
        ''' The reference target is written as the literal text ReaderList(Id) rather than built
        ''' from Table_ReaderList, so renaming that table or its column needs a change here as well.
        ''' </summary>
        Private Const SqlResources As String = "Create Table " & "[" & tableName & "]" & _
                                            "( " & _
                                                "[" & idReader & "]" & " [smallint] references ReaderList(Id)" & ", " & _
                                                "[" & idResource & "]" & " [nvarchar](32)" & ", " & _
                                                "[" & key & "]" & " [nvarchar](40)" & ", " & _
                                                "[" & type & "]" & " [nvarchar](40)" & ", " & _
                                                "[" & value & "]" & " [nvarchar](40)" & _
                                            ");"
        Public Shared ReadOnly Property _SqlResources As String
            Get
                Return CStr(SqlResources.Clone)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Describes the EventSdLog table: a text Id primary key, a date stored as text of up to 20
    ''' characters, and a message of up to 20 characters.
    ''' </summary>
    Public Class Table_EventSdLog
        Public Const tableName As String = "EventSdLog"
        Public Const Id As String = "Id"
        Public Const TimeDate As String = "Date"
        Public Const Message As String = "Message"
        Public Const nameTWCId As String = tableName & "." & Id
        Public Const nameTWCTimeDate As String = tableName & "." & TimeDate
        Public Const nameTWCMessage As String = tableName & "." & Message
        Public Const nameTWAC As String = tableName & ".*"
        ''' <summary>
        ''' Position 2 is named Description in this enum, but it corresponds to the Message column
        ''' in allData and in the script.
        ''' </summary>
        Public Enum ColumnsPosition As Integer
            Id
            TimeDate
            Description
        End Enum

        Private Shared allData() As String = New String() {Id, TimeDate, Message}
        Public Shared ReadOnly Property _AllColumnsName As String()
            Get
                Return CType(allData.Clone(), String())
            End Get
        End Property

        Public Shared ReadOnly Property columnCount As Integer
            Get
                Return allData.Length
            End Get
        End Property
        Private Const SqlEventSdLog As String = "Create Table " & _
                                    "[" & tableName & "]" & "( " & _
                                                "[" & Id & "] [nvarchar](32) primary key" & ", " & _
                                                "[" & TimeDate & "] [nvarchar](20)" & ", " & _
                                                "[" & Message & "] [nvarchar](20)" & _
                                                ");"
        Public Shared ReadOnly Property _SqlEventSdLog As String
            Get
                Return CStr(SqlEventSdLog.Clone)
            End Get
        End Property
    End Class
    Public Class User_Setup
        Public Const IdPlant As UShort = 0
        Public Const IdVersionApp As UShort = 1
        Public Const IdKey As UShort = 2
        Public Const IdDbSignature As UShort = 3
        Public Const IdVersionDb As UShort = 4
    End Class

    ''' <summary>
    ''' Key texts of the KeyValue table in dbFile.sdf. getSetup and setSetup match them against
    ''' IdKey, so each value must equal a key already stored in that file.
    ''' </summary>
    Public Class Application_Setup
        Public Const defLang As String = "defLang"
        Public Const dbUser As String = "dbUser"
        Public Const posX As String = "posX"
        Public Const posY As String = "posY"
        Public Const dimX As String = "dimX"
        Public Const dimY As String = "dimY"
        Public Const urlDevice As String = "urlDevice"
    End Class

    ''' <summary>
    ''' Column names for a row layout that has no Create Table script and no entry in SqlStrings.
    ''' Positions follow allData from IdServ = 0 to VCStop = 10.
    ''' </summary>
    Public Class VirtualTable_SelectCalendar
        Public Const IdServ As String = "IdServ"
        Public Const IdCls As String = "IdClassList"
        Public Const Calendario As String = "Calendar"
        Public Const Servizio As String = "Service"
        Public Const DServizio As String = "NService"
        Public Const Credito As String = "CreditValue"
        Public Const CheckSector As String = "CheckSector"
        Public Const IdReader1 As String = "IdReader1"
        Public Const IdReader2 As String = "IdReader2"
        Public Const VCStart As String = "VCStart"
        Public Const VCStop As String = "VCStop"
        Public Enum ColumnsPosition As Integer
            IdServ
            IdCls
            Calendario
            Servizio
            DServizio
            Credito
            CheckSector
            IdReader1
            IdReader2
            VCStart
            VCStop
            Overbooking
        End Enum


        Private Shared allData() As String = New String() {IdServ, IdCls, Calendario, Servizio, DServizio, _
                                                        Credito, CheckSector, IdReader1, IdReader2, VCStart, VCStop}
        Public Shared ReadOnly Property _AllColumnsName As String()
            Get
                Return CType(allData.Clone(), String())
            End Get
        End Property

        ''' <summary>
        ''' Subset of five names, in the order Calendario, Servizio, DServizio, Credito,
        ''' CheckSector, returned as a copy by _traceColumnsName.
        ''' </summary>
        Private Shared traceData() As String = New String() {Calendario, Servizio, DServizio, Credito, CheckSector}
        Public Shared ReadOnly Property _traceColumnsName As String()
            Get
                Return CType(traceData.Clone(), String())
            End Get
        End Property

        ''' <summary>
        ''' Counts allData, which holds 11 names from IdServ through VCStop.
        ''' </summary>
        Public Shared ReadOnly Property _ColumnCount As Integer
            Get
                Return allData.Length
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Results of newDbUser: createOk = 0 and createNotOk = 1.
    ''' </summary>
    Public Enum NewDbUserMessage As Integer
        createOk
        createNotOk
    End Enum

    ''' <summary>
    ''' Results of openApplicationDb. fileNotRestored means the embedded copy could not be written
    ''' out, and fileNotOpened means the configuration load or the connection failed.
    ''' </summary>
    Public Enum OpenApplicationDbMessage As Integer
        fileOpened
        fileNotOpened
        fileErrorPath
        fileNotRestored
    End Enum

    Public Enum OpenUserDbMessage As Integer
        openOk
        openError
    End Enum
    ''' <summary>
    ''' dataSaved is set explicitly to 4, so dataNotSaved becomes 5.
    ''' </summary>
    Public Enum SetSetupMessage As Integer
        dataSaved = 4
        dataNotSaved
    End Enum

    ''' <summary>
    ''' Relative file name used unchanged for the existence check, as the extraction target and as
    ''' dbApplication._pathFile.
    ''' </summary>
    Const dbFile As String = "dbFile.sdf"
    ''' <summary>
    ''' Display list whose order matches the byte codes below: Italiano = 0, Inglese = 1, Spagnolo =
    ''' 2.
    ''' </summary>
    Public Const allLanguage As String = "Italiano, Inglese, Spagnolo"
    Public Const languageItalian As Byte = 0
    Public Const languageEnglish As Byte = 1
    Public Const languageEspanol As Byte = 2
    ''' <summary>
    ''' Create scripts for every table of a new user database, passed together to createTables. A
    ''' references clause needs its target table to exist, so each referenced table appears earlier
    ''' in the array. Examples are RangeTime before RRRelations, CardList before LoggerCard and
    ''' UserCardRelations, ReaderList before Resources and ServiceReaderRelations, and ServiceList
    ''' before ServiceClassRelations. Keep that rule when adding a table.
    ''' </summary>
    Private ReadOnly SqlStrings() As String = New String() {Table_RangeTime.SqlRangeTime, _
                                                            Table_UserList._SqlUserList, _
                                                            Table_Images._SqlImages, _
                                                            Table_ClassList._SqlClassList, _
                                                            Table_CardList._SqlCardList, _
                                                            Table_LoggerCard._SqlLoggerCard, _
                                                            Table_OperationCard._SqlOperationCard, _
                                                            Table_ReaderList._SqlReaderList, _
                                                            Table_ServiceList._SqlServiceList, _
                                                            Table_CLCLRelations._SqlCCLRelations, _
                                                            Table_Resources._SqlResources, _
                                                            Table_EventSdLog._SqlEventSdLog, _
                                                            Table_DataSdLog._SqlDataSdLog, _
                                                            Table_UserCardRelations._SqlUserCardRelations, _
                                                            Table_ServiceReaderRelations._SqlServiceList, _
                                                            Table_ReaderLoggerRelations._SqlReaderLoggerRelations, _
                                                            Table_ServiceClassRelations._SqlServiceClassRelations, _
                                                            Table_Parameters._SqlParameters, _
                                                            Table_RRRelations._SqlRRRelations, _
                                                            Table_Form._SqlForm, _
                                                            Table_Component._SqlComponent, _
                                                            Table_ValuesData._SqlValuesData}
    ''' <summary>
    ''' Starts on dbuser.sdf; newDbUser and openUserDb replace its path with the caller's url before
    ''' loading configuration.
    ''' </summary>
    Private dbUser As DbSdf = New DbSdf("dbuser.sdf", DbSdf.ConnectionDb.StandardConnection, DbSdf.ConnectionDbOption.NoOptionDefault)
    ''' <summary>
    ''' Points at dbFile.sdf; openApplicationDb assigns the same path again before opening.
    ''' </summary>
    Private dbApplication As DbSdf = New DbSdf(dbFile, DbSdf.ConnectionDb.StandardConnection, DbSdf.ConnectionDbOption.NoOptionDefault)
    ''' <summary>
    ''' myUt extracts the embedded database file and supplies errorDataMessage after a failed file
    ''' check or extraction.
    ''' </summary>
    Private myUt As DataUtility.ExtractData = New DataUtility.ExtractData
    ''' <summary>
    ''' Holds the last failure stored by isExist, openUserDb or openApplicationDb. This file assigns
    ''' it only on failure paths and does not clear it after a later success (newDbUser alone
    ''' clears it, as it shows its own messages), so check the return value before reading it.
    ''' </summary>
    Private errorMessage As Exception

#Region "DATABASE SETUP"
    ''' <summary>
    ''' Prints each script in SqlStrings between two separator lines. SyncLock Me makes concurrent
    ''' calls on the same instance print one block after another instead of interleaving.
    ''' </summary>
    Public Sub viewSqlScript()
        SyncLock Me
            Console.WriteLine("----------------------------------------")
            For Each data As String In SqlStrings
                Console.WriteLine()
                Console.WriteLine(data)
            Next
            Console.WriteLine("----------------------------------------")
        End SyncLock
    End Sub
    ''' <summary>
    ''' Creates a new user database at url through a chain of steps: load configuration with the
    ''' NewDb filter, createNewDB, reload with the OpenDb filter, openConnectionDB, then
    ''' createTables with SqlStrings and defaultNewDB. Each step runs only if the step before it
    ''' reported success, and most failures show a message box and return createNotOk.
    ''' </summary>
    Public Function newDbUser(ByRef url As String) As NewDbUserMessage
        Me.dbUser.closeConnectionDB()   'chiudo eventualmente un database aperto con altro file
        Me.dbUser._pathFile = url
        errorMessage = Nothing
        ' With the NewDb filter, a PathDbFileAlreadyPresent result stops the method before
        ' createNewDB is called.
        Dim getMessage As DbSdf.LoadDataConfigurationMessage = Me.dbUser.loadDataConfiguration(DbSdf.LoadDataFilter.NewDb)
        ' loadCompletedNoErrors is the only result that leads to creating the file.
        If getMessage = DbSdf.LoadDataConfigurationMessage.loadCompletedNoErrors Then
            'file da creare
            Dim getMessageDb As DbSdf.CreateNewDbMessage = Me.dbUser.createNewDB()
            If getMessageDb = DbSdf.CreateNewDbMessage.CreateOk Then
                ' Reloads the configuration with the OpenDb filter, as openUserDb does, before
                ' opening. Its result is not checked; the result of openConnectionDB decides
                ' whether tables are created.
                Me.dbUser.loadDataConfiguration(DbSdf.LoadDataFilter.OpenDb)
                Dim getMessageConnect As DbSdf.OpenConnectionDbMessage = Me.dbUser.openConnectionDB()
                If getMessageConnect = DbSdf.OpenConnectionDbMessage.openOk Then
                    ' Every script goes to createTables in one call, and defaultNewDB runs only
                    ' when that call reports createTablesOk.
                    If Me.dbUser.createTables(SqlStrings) = DbSdf.CreateTablesMessage.createTablesOk Then
                        defaultNewDB()
                        Return NewDbUserMessage.createOk
                    Else
                        MessageBox.Show(Me.dbUser._getErrorMessage.Message, "Errore", MessageBoxButtons.OK)
                        Return NewDbUserMessage.createNotOk
                    End If
                End If
            Else
                Dim createError As Exception = Me.dbUser._getErrorMessage
                ' The error can be Nothing at this point, and in that case the message box shows
                ' empty text.
                MessageBox.Show(If(createError Is Nothing, "", createError.Message), "Errore creazione file", MessageBoxButtons.OK)
                Return NewDbUserMessage.createNotOk
            End If
        ElseIf getMessage = DbSdf.LoadDataConfigurationMessage.PathDbFileAlreadyPresent Then
            MessageBox.Show("File gia' presente", "Errore creazione file!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return NewDbUserMessage.createNotOk
        Else
            MessageBox.Show(Me.dbUser._getErrorMessage.Message, "Errore lettura dati configurazione", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return NewDbUserMessage.createNotOk
        End If
        ' Reached when openConnectionDB does not report openOk after creation. No message box
        ' is shown for that case.
        Return NewDbUserMessage.createNotOk
    End Function
    ''' <summary>
    ''' Callers read this after an openError, fileNotOpened, fileNotRestored or False result to find
    ''' the cause.
    ''' </summary>
    Public Function _getErrorMessage() As Exception
        Return errorMessage
    End Function
    ''' <summary>
    ''' Opens an existing user database at url. Returns openError both when reading the
    ''' configuration gives another result and when the connection does not open. Both cases
    ''' assign errorMessage.
    ''' </summary>
    Public Function openUserDb(ByRef url As String) As OpenUserDbMessage
        Me.dbUser.closeConnectionDB()   'chiudo eventualmente un database aperto con altro file
        Me.dbUser._pathFile = url
        ' With the OpenDb filter, only loadCompletedNoErrors leads to a connection attempt.
        Dim getMessage As DbSdf.LoadDataConfigurationMessage = Me.dbUser.loadDataConfiguration(DbSdf.LoadDataFilter.OpenDb)
        If getMessage = DbSdf.LoadDataConfigurationMessage.loadCompletedNoErrors Then
            'provo ad aprire il database
            Dim getMessageConnect As DbSdf.OpenConnectionDbMessage = Me.dbUser.openConnectionDB()
            If getMessageConnect = DbSdf.OpenConnectionDbMessage.openOk Then
                'tutto ok
                Return OpenUserDbMessage.openOk
            Else
                errorMessage = Me.dbUser._getErrorMessage
                Return OpenUserDbMessage.openError
            End If
        Else
            errorMessage = Me.dbUser._getErrorMessage
        End If
        Return OpenUserDbMessage.openError
    End Function
    ''' <summary>
    ''' Closes only the user database and leaves dbApplication open; closeAllDbConnection closes
    ''' both.
    ''' </summary>
    Public Function closeDb() As DbSdf.CloseConnectionDbMessage
        Return Me.dbUser.closeConnectionDB()
    End Function
    ''' <summary>
    ''' Returns True only when FileUtility reports filePreset. Any other result stores myUt's error
    ''' in errorMessage.
    ''' </summary>
    Public Function isExist(ByVal value As String) As Boolean
        ' The existence check goes through the shared FileUtility, while the error is read from
        ' this instance's myUt.
        Dim getMessage As DataUtility.FileUtility.isExistFileMessage = DataUtility.FileUtility.isExistFile(value)
        If getMessage = DataUtility.FileUtility.isExistFileMessage.filePreset Then
            Return True
        Else
            errorMessage = myUt.errorDataMessage
        End If
        Return False
    End Function
    ''' <summary>
    ''' Opens dbFile.sdf as the application database, first restoring it from the assembly's
    ''' embedded resource when it is not on disk.
    ''' </summary>
    Public Function openApplicationDb() As OpenApplicationDbMessage
        ' errorFile is True when dbFile.sdf is found, so the restore below runs only when the file
        ' is absent.
        Dim errorFile As Boolean = (DataUtility.FileUtility.isExistFile(dbFile) = DataUtility.FileUtility.isExistFileMessage.filePreset)
        If errorFile = False Then
            ' The resource name is the assembly name, a dot and the file name; for an assembly
            ' named App it is "App.dbFile.sdf".
            Dim nameFile As String = String.Format("{0}.{1}", System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, dbFile)
            ' Writes that resource out to dbFile. Any result other than fileCreated ends with
            ' fileNotRestored and stores myUt's error in errorMessage.
            Dim getMessage As DataUtility.ExtractData.EsportaRisorsaFromProjectMessage = Me.myUt.EsportaRisorsaFromProject(System.Reflection.Assembly.GetExecutingAssembly(), nameFile, dbFile)
            ' On fileCreated the empty branch lets execution continue to opening the restored file.
            If getMessage = DataUtility.ExtractData.EsportaRisorsaFromProjectMessage.fileCreated Then
            Else
                errorMessage = myUt.errorDataMessage
                Return OpenApplicationDbMessage.fileNotRestored
            End If
        End If
        ' Assigned on every call, whether the file was already present or has just been restored.
        dbApplication._pathFile = dbFile
        Dim getMessageFile As DbSdf.LoadDataConfigurationMessage = Me.dbApplication.loadDataConfiguration(DbSdf.LoadDataFilter.OpenDb)
        ' A connection is attempted only when loadDataConfiguration reports
        ' loadCompletedNoErrors. Every other result ends as fileNotOpened.
        If getMessageFile = DbSdf.LoadDataConfigurationMessage.loadCompletedNoErrors Then
            Dim getMessageConnect As DbSdf.OpenConnectionDbMessage = Me.dbApplication.openConnectionDB()
            If getMessageConnect = DbSdf.OpenConnectionDbMessage.openOk Then
                'tutto ok
                Return OpenApplicationDbMessage.fileOpened
            End If
        End If
        ' Reached after either a failed configuration load or a failed connection, so errorMessage
        ' takes whatever dbApplication last reported.
        errorMessage = dbApplication._getErrorMessage
        Return OpenApplicationDbMessage.fileNotOpened
    End Function

    ''' <summary>
    ''' Closes the application connection first, then the user connection, and ignores both result
    ''' messages.
    ''' </summary>
    Public Sub closeAllDbConnection()
        Me.dbApplication.closeConnectionDB()
        Me.dbUser.closeConnectionDB()
    End Sub
#End Region

#Region "APPLICATION SETUP"
    ''' <summary>
    ''' Reads KeyValue.Value for the key data through dbApplication. Every caller wraps it in Try
    ''' and treats any exception as a missing value.
    ''' </summary>
    Private Function getSetup(ByVal data As String) As String   'legge
        ' Single quotes in data are doubled so that a key containing one stays inside the SQL
        ' string literal. Only the first row's Value is used.
        Dim mySql As String = "select Value from KeyValue where IdKey = '" & data.Replace("'", "''") & "';"
        Dim ds As DataSet = dbApplication.executeQuery(mySql, "myTable")
        ' noErrorPosY is True when the stored Value is DBNull, and then a fixed marker string is
        ' returned instead of a value. Convert.ToInt32 and Convert.ToByte throw on that text, so
        ' the numeric getters fall back to their defaults.
        Dim noErrorPosY As Boolean = IsDBNull(ds.Tables("myTable").Rows(0).Item(0))
        If noErrorPosY Then
            Return ";-)||;-)||;-)"
        End If
        If ds.Tables("myTable").Rows.Count = 0 Then
            Return ";-)||;-)"
        End If
        ' A non-null cell is returned as its text, for example "120" for a saved X position.
        Return CType(ds.Tables("myTable").Rows(0).Item(0), String)
    End Function
    ''' <summary>
    ''' Writes value under the key data in KeyValue; note that the value comes first and the key
    ''' second.
    ''' </summary>
    Private Function setSetup(ByVal value As String, ByVal data As String) As SetSetupMessage   'scrive
        ' Scrive KeyValue.Value della chiave data: le chiavi di Application_Setup sono gia' nel dbFile.sdf.
        Dim c As New SqlCeCommand("update KeyValue set Value = @myV where IdKey = @myK;")
        c.Parameters.Add("@myV", SqlDbType.NVarChar).Value = value
        c.Parameters.Add("@myK", SqlDbType.NVarChar).Value = data
        ' Any result other than executeNonQueryOk gives dataNotSaved, and every setter below
        ' ignores the result.
        If dbApplication.executeNonQuery(c) = DbSdf.ExecuteNonQueryMessage.executeNonQueryOk Then Return SetSetupMessage.dataSaved
        Return SetSetupMessage.dataNotSaved
    End Function
    ''' <summary>
    ''' Rebuilds the saved window position from the posX and posY keys.
    ''' </summary>
    Public Function getLocation() As Point
        Try
            Dim posX As Integer = Convert.ToInt32(getSetup(Application_Setup.posX))
            Dim posY As Integer = Convert.ToInt32(getSetup(Application_Setup.posY))
            Return New Point(posX, posY)
        Catch ex As Exception
            ' Both coordinates are read in one Try, so if either one is missing or not numeric,
            ' the whole point falls back to (10, 10).
            Return New Point(10, 10)
        End Try
    End Function
    Public Sub setLocation(ByRef data As Point) 'scrive la posizione dell'app sullo schermo
        ' data.X is an Integer converted implicitly to its decimal text, so 120 becomes "120",
        ' which getLocation converts back to 120.
        setSetup(data.X, Application_Setup.posX)
        setSetup(data.Y, Application_Setup.posY)
    End Sub
    Public Function getSize() As Size
        Try
            ' Reads dimX and dimY the same way getLocation reads posX and posY.
            Dim dimX As Integer = Convert.ToInt32(getSetup(Application_Setup.dimX))
            Dim dimY As Integer = Convert.ToInt32(getSetup(Application_Setup.dimY))
            Return New Size(dimX, dimY)
        Catch ex As Exception
            ' Any failed read of either dimension gives the fixed size of 500 by 600.
            Return New Size(500, 600)
        End Try
    End Function
    Public Sub setSize(ByRef data As Size) 'scrive la dimensione dell'app sullo schermo
        ' Width and Height are stored as decimal text under dimX and dimY.
        setSetup(data.Width, Application_Setup.dimX)
        setSetup(data.Height, Application_Setup.dimY)
    End Sub
    Public Function getLanguage() As Byte
        Try
            ' Convert.ToByte accepts "0" to "255", so "2" gives languageEspanol. Text such as
            ' "300" overflows and, like the marker string, ends in the Catch.
            Dim lng As Byte = Convert.ToByte(getSetup(Application_Setup.defLang))
            Return lng
        Catch ex As Exception
            ' The default is languageItalian, which is 0.
            Return languageItalian
        End Try
    End Function
    Public Sub setLanguage(ByRef value As Byte)
        ' Stores the byte as decimal text, so 1 is stored as "1".
        setSetup(value.ToString, Application_Setup.defLang)
    End Sub
    Public Function getUserUsbPath() As String
        Try
            ' No conversion happens here, so a DBNull value comes back as getSetup's marker string
            ' rather than the empty default; only an exception gives "".
            Dim str As String = Me.getSetup(Application_Setup.urlDevice)
            Return str
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Public Sub setUserUsbPath(ByRef value As String)
        Me.setSetup(value, Application_Setup.urlDevice)
    End Sub
    Public Function getUserDbPath() As String
        Try
            ' As with getUserUsbPath, only an exception gives the default path; a DBNull value
            ' returns the marker string.
            Dim str As String = Me.getSetup(Application_Setup.dbUser)
            Return str
        Catch ex As Exception
            Return "c:\db.sdf"
        End Try
    End Function
    Public Sub setUserDbPath(ByRef value As String)
        ' Stores the path under the dbUser key; this does not change the path of the dbUser field,
        ' which newDbUser and openUserDb set.
        Me.setSetup(value, Application_Setup.dbUser)
    End Sub

#End Region

#Region "DATABASE PROPERTIES"
    ''' <summary>
    ''' Returns the same DbSdf object this class uses, so opening or closing it from outside changes
    ''' the state that openUserDb, newDbUser and closeDb work on.
    ''' </summary>
    Public ReadOnly Property _userDB() As ManagementDbFile.DbSdf
        Get
            Return Me.dbUser
        End Get
    End Property
    ''' <summary>
    ''' Returns the same DbSdf object that the setup getters and setters query, so closing it from
    ''' outside affects them.
    ''' </summary>
    Public ReadOnly Property _appliDB() As ManagementDbFile.DbSdf
        Get
            Return Me.dbApplication
        End Get
    End Property

#End Region
End Class
