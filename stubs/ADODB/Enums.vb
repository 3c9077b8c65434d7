' Stands in for the ADODB type library's enums (values as in ADO 2.x).
Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Enum AffectEnum
        adAffectCurrent = 1
        adAffectGroup = 2
        adAffectAll = 3
        adAffectAllChapters = 4
    End Enum

    ''' <summary>
    ''' ADO also defines adEditDelete = 4, which this stub leaves out, so EditMode can never report
    ''' it.
    ''' </summary>
    Public Enum EditModeEnum
        adEditNone = 0
        adEditInProgress = 1
        adEditAdd = 2
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
        adStateConnecting = 2
        adStateExecuting = 4
        adStateFetching = 8
    End Enum

    Public Enum DataTypeEnum
        adEmpty = 0
        adSmallInt = 2
        adInteger = 3
        adSingle = 4
        adDouble = 5
        adCurrency = 6
        adDate = 7
        adBoolean = 11
        adVariant = 12
        adDecimal = 14
        adBigInt = 20
        adNumeric = 131
        adVarChar = 200
        adLongVarChar = 201
        adVarWChar = 202
        adLongVarWChar = 203
        adLongVarBinary = 205
    End Enum

    Public Enum ParameterDirectionEnum
        adParamUnknown = 0
        adParamInput = 1
        adParamOutput = 2
        adParamInputOutput = 3
        adParamReturnValue = 4
    End Enum

    Public Enum StringFormatEnum
        adClipString = 2
    End Enum

    Public Enum ConnectOptionEnum
        adConnectUnspecified = -1
        adAsyncConnect = 16
    End Enum

    Public Enum SearchDirectionEnum
        adSearchBackward = -1
        adSearchForward = 1
    End Enum

    ' Enums the code only imports.
    Public Enum CommandTypeEnum
        adCmdUnspecified = -1
        adCmdText = 1
        adCmdTable = 2
        adCmdStoredProc = 4
        adCmdUnknown = 8
    End Enum

    ''' <summary>
    ''' Only adModeUnknown is defined here, while ADO's ConnectModeEnum also has read, write and
    ''' share modes.
    ''' </summary>
    Public Enum ConnectModeEnum
        adModeUnknown = 0
    End Enum

    Public Enum CursorLocationEnum
        adUseServer = 2
        adUseClient = 3
    End Enum

    Public Enum EventReasonEnum
        adRsnAddNew = 1
    End Enum

    Public Enum EventStatusEnum
        adStatusOK = 1
    End Enum

    Public Enum ExecuteOptionEnum
        adOptionUnspecified = -1
    End Enum

    Public Enum FieldAttributeEnum
        adFldUnspecified = -1
    End Enum

    Public Enum FieldStatusEnum
        adFieldOK = 0
    End Enum

    Public Enum MarshalOptionsEnum
        adMarshalAll = 0
    End Enum

    Public Enum ParameterAttributesEnum
        adParamSigned = 16
    End Enum

    Public Enum SeekEnum
        adSeekFirstEQ = 1
    End Enum

    Public Enum XactAttributeEnum
        adXactCommitRetaining = 131072
    End Enum

End Namespace
