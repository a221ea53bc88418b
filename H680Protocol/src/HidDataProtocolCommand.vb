''' <summary>
''' Gathers the numeric codes of a HID data protocol into enums: command identifiers, plus status,
''' step and error codes for a card reader, its SD card, stand-alone mode and test mode. It holds no
''' logic or state. Most members after the first take implicit values, each one more than the member
''' before, so inserting, removing or reordering a member shifts every value below it.
''' </summary>
Public Module HidDataProtocol
    ''' <summary>
    ''' Command codes run from &amp;H3E8 (1000) to &amp;H40A (1034) but are not contiguous: 1016 to
    ''' 1020 and 1028 have no member, so a code cannot be found by adding an offset to the first
    ''' one.
    ''' </summary>
    Enum MainCommand As Integer
        getStatusDisplay = &H3E8&
        remoteMode = &H3E9&
        standAlone = &H3EA&
        testRTXMode = &H3EB&
        setRealTimeClock = &H3EC&
        getRealTimeClock = &H3ED&
        getDeviceStatusData = &H3EE&
        readCardSectors = &H3EF&
        writeUserTempKey = &H3F0&
        downloadCardSectors = &H3F1&
        writeCardSectors = &H3F2&
        writeBlockKey = &H3F3&
        statusPN532 = &H3F4&
        downloadCardId = &H3F5&
        startReadCardId = &H3F6&
        releaseFirmware = &H3F7&
        writeSetupDataRam = &H3FD&
        saveSetupFlash = &H3FE&
        readSetupDataRam = &H3FF&
        checkStatusSD = &H400&
        sendFirmware = &H401&
        startUpdate = &H402&
        getWorkIdReader = &H403&
        getReadInfoFileLog = &H405&
        readDataLog = &H406&
        transferDataLog = &H407&
        cleanLogFile = &H408&
        testMode = &H409&
        dataTesting = &H40A&
    End Enum
    Enum PresenceCard
        CardNotPresent = 0
        CardIsPresent = 1
    End Enum
    Enum ClearTimerPresenceCard
        notReset = 0
        reset = 1
    End Enum
Enum RemoteResultStatus
        REMOTE_RESULT_STOP = 0
        REMOTE_RESULT_START_READ = 1
        REMOTE_RESULT_READ_BUSY = 2
        REMOTE_RESULT_READ_OK = 3
        ''' <summary>
        ''' Members without an initializer continue from 3, so REMOTE_RESULT_ERROR_AUTH is 4 and
        ''' REMOTE_RESULT_STAND_ALONE_MODE is 13.
        ''' </summary>
        REMOTE_RESULT_ERROR_AUTH
        REMOTE_RESULT_ERROR_PN532
        REMOTE_RESULT_WRITE_OK
        REMOTE_RESULT_WRITE_ERROR
        REMOTE_RESULT_WRITE_BUSY
        REMOTE_RESULT_WRITE_KEY_BUSY
        REMOTE_RESULT_START_READ_ID
        REMOTE_RESULT_READ_ID_BUSY
        REMOTE_RESULT_READ_ID_OK
        REMOTE_RESULT_STAND_ALONE_MODE
End Enum
Enum RangeCardSectors
    Sector_0 = 0
    Sector_1 = 1
    Sector_2 = 2
    Sector_3 = 3
    Sector_4 = 4
    Sector_5 = 5
    Sector_6 = 6
    Sector_7 = 7
    Sector_8 = 8
    Sector_9 = 9
    Sector_10 = 10
    Sector_11 = 11
    Sector_12 = 12
    Sector_13 = 13
    Sector_14 = 14
    Sector_15 = 15
End Enum
Enum RangeCardBlock
    Block_0 = 0
    Block_1 = 1
    Block_2 = 2
End Enum
''' <summary>
''' Starts at 1, so blockLen_2 is 2 and blockLen_3 is 3; each value is the count itself, and there
''' is no zero member.
''' </summary>
Enum BlockLengthWrite
    blockLen_1 = 1
    blockLen_2
    blockLen_3
End Enum
Enum StatusStandAlone
    STAND_ALONE_START_UP = 0
    STAND_ALONE_ERROR
    STAND_ALONE_START_READ
    STAND_ALONE_BUSY
    STAND_ALONE_READ_OK
    STAND_ALONE_FIND_BLACK_LIST
    STAND_ALONE_WRITE_LOG_1
    STAND_ALONE_ADD_BLACK_LIST
    STAND_ALONE_SUB_BLACK_LIST
End Enum
''' <summary>
''' Values run from 0 to 19 in declaration order, e.g. SD_READY is 4 and SD_CHKSUM_UPDATE_FILE is
''' 19.
''' </summary>
Enum StatusSdCard
    SD_NO_PRESENCE = 0
    SD_INIT
    SD_READ_PROPERTIES
    SD_ERROR
    SD_READY
    SD_START_FIND_BLACK_LIST
    SD_START_WRITE_LOG
    SD_START_READ_LOG
    SD_START_READ_INFO_LOG
    SD_START_ADD_BLACK_LIST
    SD_ADD_BLACK_LIST_OK
    SD_BLACK_LIST_FOUND
    SD_START_SUB_BLACK_LIST
    SD_SUB_BLACK_LIST_OK
    SD_BLACK_LIST_NO_FOUND
    SD_START_SUB_BLACK_LIST_OK
    SD_START_WRITE_UPDATE_FILE
    SD_WRITE_UPDATE_FILE_OK
    SD_PREPARE_FILE_UPGRADE
    SD_CHKSUM_UPDATE_FILE
End Enum
Enum TestResultStatus
    TEST_WAIT = 0
    TEST_WRITE_DATA
    TEST_READ_DATA
    TEST_DONE
End Enum

''' <summary>
''' Implicit numbering gives PN532_COMMAND_OK 9, PN532_COMMAND_ERROR 10 and PN532_COMMAND_RESTART
''' 11.
''' </summary>
Enum Pn532Command
    PN532_COMMAND_OFF = 0
    PN532_COMMAND_STOP
    PN532_COMMAND_READ_ID
    PN532_COMMAND_READ_BLOCK
    PN532_COMMAND_READ_SECTOR
    PN532_COMMAND_WRITE_BLOCK
    PN532_COMMAND_INCR
    PN532_COMMAND_DECR
    PN532_COMMAND_WRITE_KEY
    PN532_COMMAND_OK
    PN532_COMMAND_ERROR
    PN532_COMMAND_RESTART
End Enum

Enum Pn532IdStato
    PN532_Stato_OFF = 0
    PN532_Stato_ON_Step_1
    PN532_Stato_ON_Step_2
    PN532_Stato_ON_Step_3
    PN532_Stato_ON_Step_4
    PN532_Stato_ON_Step_5
    ''' <summary>
    ''' No Step_6 member exists, so implicit numbering gives PN532_Stato_ON_Step_7 the value 6, and
    ''' every later Step member is one below the number in its name; PN532_STEP_END_WRITE ends at
    ''' 23.
    ''' </summary>
    PN532_Stato_ON_Step_7
    PN532_Stato_ON_Step_8
    PN532_Stato_ON_Step_9
    PN532_Stato_ON_Step_10
    PN532_Stato_ON_Step_11
    PN532_Stato_ON_Step_12
    PN532_Stato_ON_Step_13
    PN532_STEP_ERROR_OVERT_LINK
    PN532_STEP_STOP
    PN532_STEP_ERROR
    PN532_STEP_START_DETECT
    PN532_STEP_END_DETECT
    PN532_STEP_START_AUTH
    PN532_STEP_END_AUTH
    PN532_STEP_START_READ
    PN532_STEP_END_READ
    PN532_STEP_START_WRITE
    PN532_STEP_END_WRITE
End Enum

''' <summary>
''' Numbering starts at 0, so PN532_ERR_OVERTIME_LINK is 0 and a zero value is itself an error code;
''' the last member is 7.
''' </summary>
Enum Pn532IdError
    PN532_ERR_OVERTIME_LINK = 0
    PN532_ERR_DETECT_LINK
    PN532_ERR_AUTH
    PN532_ERR_AUTH_LINK
    PN532_ERR_READ_BLOCK
    PN532_ERR_BLOCK_ONLY_RD
    PN532_ERR_INCR_CAPACITA
    PN532_ERR_BLOCK_KEY_INIBIT
End Enum
Enum StatusPn532
    stop_off = 0
    start_on
End Enum

End Module
