' Shared enumerations and one constant for the data package: table identifiers used to address
' rows and to name tables in change notifications, bus types, and the 32 MIL-STD-1553 mode codes.
Option Explicit On

Public Module [Global]
    ''' <summary>
    ''' Only PACKAGE is given a value, so the rest count up from it: ARINC429 = 2 through RTEMSET =
    ''' 25, and 0 is not a table. Inserting a member anywhere but the end renumbers every member
    ''' after it.
    ''' </summary>
    Public Enum TABLENAME
        [PACKAGE] = 1
        ARINC429
        MILSTD1553
        CHANNEL
        LABEL
        RT
        MESSAGE
        WORD
        TRANSMISSIONDEF
        TIMINGSET
        MINORCYCLE
        TRANSMITITEM
        TRANSMITVALUE
        LABELDATAITEM
        WORDDATAITEM
        LABELDIRECEIVE
        WORDDIRECEIVE
        PAGEITEM
        PAGE
        PAGEGROUP
        DISPLAYDEF
        [RTEMRT]
        [RTEMTRANSMITITEM]
        [RTEMTRANSMITVALUE]
        [RTEMSET]
    End Enum

    Public Enum BUSTYPE
        [NONE] = 0
        [ARINC429] = 1
        [MILSTD1553] = 2
        [ARINC717] = 3
    End Enum

    ''' <summary>
    ''' Values 0 to 31 fill a five-bit field, and each RESERVED name spells its own value in binary,
    ''' e.g. RESERVED_01001 = 9.
    ''' </summary>
    Public Enum MODE_CODES
        [DYNAMIC_BUS_CONTROL] = 0
        [SYNCHRONISE] = 1
        [TRANSMIT_STATUS_WORD] = 2
        [INITIATE_SELF_TEST] = 3
        [TRANSMITTER_SHUTDOWN] = 4
        [OVERRIDE_TRANSMITTER_SHUTDOWN] = 5
        [INHIBIT_TERMINAL_FLAG_BIT] = 6
        [OVERRIDE_INHIBIT_TERMINAL_FLAG_BIT] = 7
        [RESET_REMOTE_TERMINAL] = 8
        [RESERVED_01001] = 9
        [RESERVED_01010] = 10
        [RESERVED_01011] = 11
        [RESERVED_01100] = 12
        [RESERVED_01101] = 13
        [RESERVED_01110] = 14
        [RESERVED_01111] = 15
        [TRANSMIT_VECTOR_WORD] = 16
        [SYNCHRONISE_WITH_DATA] = 17
        [TRANSMIT_LAST_COMMAND] = 18
        [TRANSMIT_BIT_WORD] = 19
        [SELECTED_TRANSMITTER_SHUTDOWN] = 20
        [OVERRIDE_SELECTED_TRANSMITTER_SHUTDOWN] = 21
        [RESERVED_10110] = 22
        [RESERVED_10111] = 23
        [RESERVED_11000] = 24
        [RESERVED_11001] = 25
        [RESERVED_11010] = 26
        [RESERVED_11011] = 27
        [RESERVED_11100] = 28
        [RESERVED_11101] = 29
        [RESERVED_11110] = 30
        [RESERVED_11111] = 31
    End Enum


    Public Const XML_VERSION As String = "1.6"
End Module
