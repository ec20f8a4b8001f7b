''' <summary>
''' Saves and fetches a string under a settings key by sending "08" commands for task
''' QFAS/PROSET/GENERAL through a socket proxy, with the key packed into a D_SETTINGS record. A save
''' sends an open command (InitSocketConnection), then the value in 8000-character pieces, then an
''' empty write command. It then pumps DoEvents until ProcessCommand or HandleTimeout clears
''' _IsSearching. A retrieve sends one request and appends the data from status "02" replies in
''' ProcessRetrieve until status "03" or "04" arrives. The proxy and busy flags are Shared, so every
''' instance uses the most recently constructed proxy and the same busy flag. Handlers are attached
''' to _SCB around each exchange and detached afterwards.
''' </summary>
Public Class SerializedObjectSaver
#Region "   Common Declarations GLOBAL"

    ''' <summary>
    ''' Shared, so constructing another saver switches the proxy for every existing instance too.
    ''' </summary>
    Private Shared _searchSocketProxy As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
    ''' <summary>
    ''' This is the busy flag for the single in-flight exchange. Senders set it to True, and
    ''' ProcessRetrieve, ProcessCommand or HandleTimeout clear it. Every DoEvents loop here spins on
    ''' it.
    ''' </summary>
    Private Shared _IsSearching As Boolean
    Private Shared _IsProcessing As Boolean
    ''' <summary>
    ''' Accumulates the retrieved text one chunk at a time. It starts as Nothing for each retrieve.
    ''' </summary>
    Private _returnString As String = Nothing
    Private _returnStringLength As Integer = 0

#End Region

#Region "   Constructors"

    ''' <summary>
    ''' Resets the record cache and status display of _SCB once, before any request uses it.
    ''' </summary>
    Public Sub New(ByRef pSearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
        _searchSocketProxy = pSearchSocket
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

    End Sub

#End Region

#Region "   Methods"

    ''' <summary>
    ''' Builds the settings key for the logged-in user with an empty value and sends command
    ''' 08/01/01. It then blocks while pumping messages until a handler clears _IsSearching,
    ''' detaches its handlers and returns the collected text. The result is Nothing if no "02" chunk
    ''' arrived, for example after a timeout. noOfBytes is stored but does not limit the result.
    ''' </summary>
    Public Function RetrieveSerializedObject(theKey As String, noOfBytes As Integer) As String

        ' Waits for an earlier exchange to end. Otherwise this call would reset _returnString
        ' while that exchange was still appending to it.
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsSearching = True

        Dim mySET As New TELTANORSystem.Databases.SYSCTL.D_SETTINGS()
        _returnString = Nothing
        _returnStringLength = noOfBytes
        Dim strInfo As String = ""
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        mySET.UserId = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName
        mySET.KeyUserId = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName
        mySET.KeyAppId = "QFAS"
        mySET.KeyModId = "STORES"
        mySET.KeySection = theKey
        mySET.KeyKey = theKey
        mySET.SeAppId = "QFAS"
        mySET.SeModId = "STORES"
        mySET.SeSection = theKey
        mySET.SeUserId = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName
        mySET.Value = strInfo
        ' The retrieve record carries only the key fields. It is serialised in the format named by
        ' _MySocketProxy.ServerDataType.
        strInfo = mySET.AsString(_MySocketProxy.ServerDataType)

        _searchSocketProxy.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("QFAS", "PROSET", "GENERAL")
        Dim myCommandInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_searchSocketProxy.TaskInfo, "08", "01", "01", "Y", strInfo)
        ' RecordSize is the record length written as a four-character field padded with "0".
        myCommandInfo.RecordSize = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(strInfo.Length.ToString(), 4, "0"c, False)

        ' The handlers are attached before SendCommand so that a quick reply cannot arrive with no
        ' handler listening.
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessRetrieve
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _searchSocketProxy.SendCommand(myCommandInfo)

        ' Exits only when ProcessRetrieve sees status "03"/"04" or HandleTimeout fires.
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        ' Detaching here stops replies to later exchanges from being appended to this result.
        ' HandleTimeout removes ProcessCommand but not ProcessRetrieve.
        RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessRetrieve
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Return _returnString

    End Function

    ''' <summary>
    ''' Works the same as the overload above, but builds the key for the given userID instead of the
    ''' logged-in user.
    ''' </summary>
    Public Function RetrieveSerializedObject(userID As String, theKey As String, noOfBytes As Integer) As String

        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsSearching = True

        Dim mySET As New TELTANORSystem.Databases.SYSCTL.D_SETTINGS()
        _returnString = Nothing
        _returnStringLength = noOfBytes
        Dim strInfo As String = ""
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        mySET.UserId = userID
        mySET.KeyUserId = userID
        mySET.KeyAppId = "QFAS"
        mySET.KeyModId = "STORES"
        mySET.KeySection = theKey
        mySET.KeyKey = theKey
        mySET.SeAppId = "QFAS"
        mySET.SeModId = "STORES"
        mySET.SeSection = theKey
        mySET.SeUserId = userID
        mySET.Value = strInfo
        strInfo = mySET.AsString(_MySocketProxy.ServerDataType)

        _searchSocketProxy.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("QFAS", "PROSET", "GENERAL")
        Dim myCommandInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_searchSocketProxy.TaskInfo, "08", "01", "01", "Y", strInfo)
        myCommandInfo.RecordSize = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(strInfo.Length.ToString(), 4, "0"c, False)

        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessRetrieve
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _searchSocketProxy.SendCommand(myCommandInfo)

        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessRetrieve
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Return _returnString

    End Function

    ''' <summary>
    ''' Status "01" is ignored. "02" appends the first Num_Recs × Rec_Size characters of strInfo: 2
    ''' records of size 40 append 80 characters. "03" and "04" end the wait. Any other status leaves
    ''' _IsSearching set.
    ''' </summary>
    Private Sub ProcessRetrieve(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)


        Select Case MH.strStatus
            Case "01"

            Case "02"
                Dim count As Integer = (CInt(MH.strNum_Recs) * CInt(MH.strRec_Size))
                ' If strInfo is shorter than count, Substring throws, and that chunk is dropped
                ' without affecting the rest.
                Try
                    _returnString += strInfo.Substring(0, count)
                Catch ex As Exception

                End Try
            Case "03"
                _IsSearching = False

            Case "04"
                '   Terminate
                _IsSearching = False

        End Select

    End Sub

    ''' <summary>
    ''' InitSocketConnection first sends the open command 08/02/01 with the serialised key and
    ''' attaches ProcessCommand. The value is then sent as raw pieces with command 08/02/02, one
    ''' record each, followed by an empty 08/02/03 write command. The method then waits for the busy
    ''' flag to clear.
    ''' </summary>
    Public Sub SaveSerializedObject(theKey As String, theString As String)

        ' Does not wait for a reply. ProcessCommand, which this call attaches, detaches itself and
        ' clears the busy flag on the first reply it receives.
        Call InitSocketConnection(theKey)

        Dim mySET As New TELTANORSystem.Databases.SYSCTL.D_SETTINGS()
        Dim tempStr As String = Nothing
        Dim splitStrt As String()

        ' Each piece's own length goes into its RecordSize, so a shorter final piece is sent with
        ' its actual size.
        splitStrt = modGlobal.SplitStringIntoFixedSizeStringArray(theString, 8000)

        ' The open command has already been sent and its handlers attached by this point, even
        ' when nothing else is sent.
        If splitStrt Is Nothing Then Exit Sub
        If splitStrt.Length < 0 Then Exit Sub

        Dim tempCommandInfo As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo
        Dim strInfo As String = Nothing

        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        mySET.UserId = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName
        mySET.KeyUserId = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName
        mySET.KeyAppId = "QFAS"
        mySET.KeyModId = "STORES"
        mySET.KeySection = theKey
        mySET.KeyKey = theKey
        mySET.SeAppId = "QFAS"
        mySET.SeModId = "STORES"
        mySET.SeSection = theKey
        mySET.SeUserId = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName
        mySET.Value = theString
        _searchSocketProxy.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("QFAS", "PROSET", "GENERAL")
        tempCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_searchSocketProxy.TaskInfo, "08", "02", "02", "Y", strInfo)

        For Each tempStr In splitStrt

            ' The first empty piece stops the loop, and no piece after it is sent.
            If String.IsNullOrEmpty(tempStr) Then Exit For
            strInfo = tempStr

            tempCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_searchSocketProxy.TaskInfo, "08", "02", "02", "Y", strInfo)
            tempCommandInfo.NumberOfRecords = "0001"
            tempCommandInfo.RecordSize = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(tempStr.Length.ToString(), 4, "0"c, False)
            _searchSocketProxy.SendCommand(tempCommandInfo)

        Next

        '   WRITE IT OUT
        _IsSearching = True
        strInfo = ""
        ' The write command carries no data, so its length of 0 becomes RecordSize "0000".
        ' _IsSearching is set just before it so that the wait below lasts until a handler answers.
        Dim myCommandInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_searchSocketProxy.TaskInfo, "08", "02", "03", "Y", strInfo)
        myCommandInfo.NumberOfRecords = "0001"
        myCommandInfo.RecordSize = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(strInfo.Length.ToString, 4, "0"c, False)
        _searchSocketProxy.SendCommand(myCommandInfo)

        ' Ends only when ProcessCommand or HandleTimeout clears _IsSearching.
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' Works the same as the overload above, but the key and user fields use the given userID.
    ''' </summary>
    Public Sub SaveSerializedObject(userID As String, theKey As String, theString As String)

        Call InitSocketConnection(userID, theKey)

        Dim mySET As New TELTANORSystem.Databases.SYSCTL.D_SETTINGS()
        Dim tempStr As String = Nothing
        Dim splitStrt As String()

        splitStrt = modGlobal.SplitStringIntoFixedSizeStringArray(theString, 8000)

        If splitStrt Is Nothing Then Exit Sub
        If splitStrt.Length < 0 Then Exit Sub

        Dim tempCommandInfo As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo
        Dim strInfo As String = Nothing

        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        mySET.UserId = userID
        mySET.KeyUserId = userID
        mySET.KeyAppId = "QFAS"
        mySET.KeyModId = "STORES"
        mySET.KeySection = theKey
        mySET.KeyKey = theKey
        mySET.SeAppId = "QFAS"
        mySET.SeModId = "STORES"
        mySET.SeSection = theKey
        mySET.SeUserId = userID
        mySET.Value = theString
        _searchSocketProxy.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("QFAS", "PROSET", "GENERAL")
        tempCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_searchSocketProxy.TaskInfo, "08", "02", "02", "Y", strInfo)

        For Each tempStr In splitStrt

            If String.IsNullOrEmpty(tempStr) Then Exit For
            strInfo = tempStr

            tempCommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_searchSocketProxy.TaskInfo, "08", "02", "02", "Y", strInfo)
            tempCommandInfo.NumberOfRecords = "0001"
            tempCommandInfo.RecordSize = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(tempStr.Length.ToString(), 4, "0"c, False)
            _searchSocketProxy.SendCommand(tempCommandInfo)

        Next

        '   WRITE IT OUT
        _IsSearching = True
        strInfo = ""
        Dim myCommandInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_searchSocketProxy.TaskInfo, "08", "02", "03", "Y", strInfo)
        myCommandInfo.NumberOfRecords = "0001"
        myCommandInfo.RecordSize = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(strInfo.Length.ToString, 4, "0"c, False)
        _searchSocketProxy.SendCommand(myCommandInfo)

        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' Builds the key record with an empty value, attaches the shared ProcessCommand and
    ''' HandleTimeout handlers, and sends 08/02/01 without waiting for a reply.
    ''' </summary>
    Private Sub InitSocketConnection(theKey As String)

        Dim mySET As New TELTANORSystem.Databases.SYSCTL.D_SETTINGS()

        mySET.UserId = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName
        mySET.KeyUserId = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName
        mySET.KeyAppId = "QFAS"
        mySET.KeyModId = "STORES"
        mySET.KeySection = theKey
        mySET.KeyKey = theKey
        mySET.SeAppId = "QFAS"
        mySET.SeModId = "STORES"
        mySET.SeSection = theKey
        mySET.SeUserId = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName
        mySET.Value = ""

        _searchSocketProxy.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("QFAS", "PROSET", "GENERAL")
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessCommand
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim strInfo As String = mySET.AsString(_MySocketProxy.ServerDataType)
        Dim myCommandInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_searchSocketProxy.TaskInfo, "08", "02", "01", "Y", strInfo)
        myCommandInfo.NumberOfRecords = "0001"
        myCommandInfo.RecordSize = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(strInfo.Length.ToString(), 4, "0"c, False)
        _searchSocketProxy.SendCommand(myCommandInfo)

    End Sub

    ''' <summary>
    ''' Works the same as the overload above, for an explicit userID.
    ''' </summary>
    Private Sub InitSocketConnection(userID As String, theKey As String)

        Dim mySET As New TELTANORSystem.Databases.SYSCTL.D_SETTINGS()

        mySET.UserId = userID
        mySET.KeyUserId = userID
        mySET.KeyAppId = "QFAS"
        mySET.KeyModId = "STORES"
        mySET.KeySection = theKey
        mySET.KeyKey = theKey
        mySET.SeAppId = "QFAS"
        mySET.SeModId = "STORES"
        mySET.SeSection = theKey
        mySET.SeUserId = userID
        mySET.Value = ""

        _searchSocketProxy.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("QFAS", "PROSET", "GENERAL")
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessCommand
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim strInfo As String = mySET.AsString(_MySocketProxy.ServerDataType)
        Dim myCommandInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_searchSocketProxy.TaskInfo, "08", "02", "01", "Y", strInfo)
        myCommandInfo.NumberOfRecords = "0001"
        myCommandInfo.RecordSize = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(strInfo.Length.ToString(), 4, "0"c, False)
        _searchSocketProxy.SendCommand(myCommandInfo)

    End Sub

    '   Generic handler for processed commands
    Protected Friend Shared Sub ProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' The handler removes itself and HandleTimeout first, so each attachment reacts to one
        ' reply only.
        RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessCommand
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsSearching = False
        _IsProcessing = False

    End Sub

    '   Handles timeouts
    Private Shared Sub HandleTimeout(ByVal sender As Object)

        ' Clears both flags so that any DoEvents wait ends and the caller returns with whatever it
        ' has collected so far. It then reports the timeout on the main form.
        RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessCommand
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsSearching = False
        _IsProcessing = False
        _mainForm.DisplayStatus("Server timed out")

    End Sub

#End Region

End Class
