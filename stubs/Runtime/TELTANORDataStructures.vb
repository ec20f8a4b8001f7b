' Stand-in for the maker's framework: TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures, the
' structures that name a server task and one request message sent through TELTANORSocketProxy.

Namespace TELTANORSystem.ConstantsAndStructures

    ''' <summary>
    ''' Structures shared by the socket proxy and its callers.
    ''' </summary>
    Public Module TELTANORDataStructures

        ''' <summary>
        ''' The server task a request goes to: application, module and task (e.g. QFAS / FASTINIT / GENERAL).
        ''' </summary>
        <Serializable()>
        Public Structure ServerTaskInfo
            Public Task_App As String
            Public Task_Module As String
            Public Task_Task As String

            Public Sub New(ByVal app As String, ByVal moduleName As String, ByVal task As String)
                Task_App = app
                Task_Module = moduleName
                Task_Task = task
            End Sub
        End Structure

        ''' <summary>
        ''' One request message: command, option, status (00 single, 01/02/03 multi-part) and its text.
        ''' RecordSize and NumberOfRecords are 4-digit zero-filled text.
        ''' </summary>
        <Serializable()>
        Public Structure ServerCommandInfo
            Public Task As ServerTaskInfo
            Public CMD As String
            Public OPT As String
            Public Status As String
            Public QDBI As String
            Public Message As String
            Public DatabaseName As String
            Public RecordName As String
            Public RecordSize As String
            Public NumberOfRecords As String
            Public MessParm_4_2 As String

            Public Sub New(ByVal taskInfo As ServerTaskInfo, ByVal cmd As String, ByVal opt As String, ByVal status As String, ByVal qdbi As String, Optional ByVal message As String = "")
                Me.Task = taskInfo
                Me.CMD = cmd
                Me.OPT = opt
                Me.Status = status
                Me.QDBI = qdbi
                Me.Message = message
                Me.DatabaseName = ""
                Me.RecordName = ""
                Me.RecordSize = "0000"
                Me.NumberOfRecords = "0000"
                Me.MessParm_4_2 = ""
            End Sub
        End Structure

    End Module

    ''' <summary>
    ''' Enumerations of the framework that are not control properties (the control ones are in
    ''' stubs/Controls/TELTANOREnumerations.vb, this is more of the same module).
    ''' </summary>
    Partial Public Module TELTANOREnumerations

        ''' <summary>The system a date routine is asked for.</summary>
        Public Enum DATE_MODULE
            DTE_Finance = 0
            DTE_Stores = 1
        End Enum

        ''' <summary>Gender of a person record.</summary>
        Public Enum GENDERINFO
            Unknown = 0
            Male = 1
            Female = 2
        End Enum

        ''' <summary>
        ''' The stores programs that have odometer/program options, as indexes of the program-option
        ''' array (ISFICT, ISUPDT, PLUPDT, SOUPDT).
        ''' </summary>
        Public Enum ODP_STORES
            ISSUE_FICTITIOUS = 0
            ISSUE = 1
            PICKLIST = 2
            STORES_ORDER = 3
        End Enum

        ''' <summary>The two-letter state codes of an address, in the order the state combo lists them.</summary>
        Public Enum STATES
            [AL]
            [AK]
            [AZ]
            [AR]
            [CA]
            [CO]
            [CT]
            [DE]
            [DC]
            [FL]
            [GA]
            [HI]
            [ID]
            [IL]
            [IN]
            [IA]
            [KS]
            [KY]
            [LA]
            [ME]
            [MD]
            [MA]
            [MI]
            [MN]
            [MS]
            [MO]
            [MT]
            [NE]
            [NV]
            [NH]
            [NJ]
            [NM]
            [NY]
            [NC]
            [ND]
            [OH]
            [OK]
            [OR]
            [PA]
            [RI]
            [SC]
            [SD]
            [TN]
            [TX]
            [UT]
            [VT]
            [VA]
            [WA]
            [WV]
            [WI]
            [WY]
        End Enum

    End Module

End Namespace
