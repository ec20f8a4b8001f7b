' Gives the Stores screens cached per-document-type attachment permissions and makes calls into a
' remote attachment service. Each public service call lazily creates one shared wrapper and
' connects it if it is not yet connected. It then pumps messages until the wrapper's ChannelOpened
' or ChannelClosed handler clears Connecting. The token from Connect stays in shared state for
' every later call, and failures show a message box instead of being thrown.
Imports TELTANORSystem.WCFServices
Imports TELTANORSystem.Databases
Imports UserSecurityManager
Imports TELTANORSystem.WCFServices.Wrappers

Public Class AttachmentsManager
    Public Structure AttachmentLaunchInfo
        Public Dist As String
        Public FY As String
        Public Code As String
    End Structure

    ''' <summary>
    ''' The default value, with both flags False, means no attachment access;
    ''' GetAttachmentAccessForModule returns it whenever no cached entry applies.
    ''' </summary>
    Public Structure AttachmentAccess
        Dim HasAccess As Boolean, IsReadOnly As Boolean
    End Structure

    Private Shared appToken As String
    ''' <summary>
    ''' Declared WithEvents so that assigning it in InitServiceWrapper wires up the ChannelOpened
    ''' and ChannelClosed handlers that drive the connection flags.
    ''' </summary>
    Private Shared WithEvents serviceWrapper As Wrappers.ServiceWrapper

    ''' <summary>
    ''' Set before Connect and cleared by a failed Connect or by either channel event; the callers'
    ''' wait loops spin while it stays True.
    ''' </summary>
    Private Shared Connecting As Boolean
    Private Shared Disconnecting As Boolean
    Private Shared Connected As Boolean
    Private Shared Disconnected As Boolean
    Private Shared _USERSEC_ATTACH As New USERSEC_ATTACH
    Private Shared ReadOnly DocTypes() As String = {
        "SA",
        "BI",
        "BO",
        "CI",
        "CR",
        "IS",
        "SO",
        "SR",
        "SK"
        }
    Private Shared AttachmentAccessDic As New Dictionary(Of String, AttachmentAccess)

    Private Shared ReadOnly ApplicationID As MarshallerObjects.AttachmentAppID = MarshallerObjects.AttachmentAppID.Stores

    Shared Sub New()
        On Error Resume Next
        Array.ForEach(DocTypes, Sub(t)
                                    Dim current As AttachmentAccess
                                    ' Each code's entry stores the USERSEC_ATTACH indexer result
                                    ' as HasAccess and its ViewOnly result as IsReadOnly.
                                    current.HasAccess = _USERSEC_ATTACH(t)
                                    current.IsReadOnly = _USERSEC_ATTACH.ViewOnly(t)
                                    AttachmentAccessDic.Add(t, current)
                                End Sub)
    End Sub
    'New

    Public Shared Function GetAttachmentAccessForModule(docType As String) As AttachmentAccess
        Dim output As New AttachmentAccess

        ' Access is granted only when _MySocketProxy.IsQDBI is True and the code was cached; a
        ' code outside DocTypes yields the no-access default.
        If _MySocketProxy.IsQDBI AndAlso AttachmentAccessDic.ContainsKey(docType) Then
            output = AttachmentAccessDic(docType)
        End If
        Return output
    End Function
    'GetAttachmentAccessForModule

    Public Shared Sub LaunchAttachmentTool(docType As MarshallerObjects.AttachmentDocType, DiNo As String, fy As String, Id As String)
        On Error Resume Next
        If InitServiceWrapper() Then
            If Not Connected Then
                Connecting = True
                ' Err is cleared so the check below sees only a failure of Connect itself; on
                ' failure Connecting is dropped and the wait loop is skipped.
                Err.Clear()
                appToken = serviceWrapper.Connect("Stores")
                If Err.Number <> 0 Then Connecting = False
                ' DoEvents keeps the UI message loop running, so the channel events can arrive and
                ' end this wait.
                While Connecting
                    Application.DoEvents()
                End While
            End If

            serviceWrapper.GetAttachment(appToken, ApplicationID, docType, Id, DiNo, fy)
        Else
            ShowServiceError()
        End If
    End Sub
    'LaunchAttachmentTool

    Public Shared Function GetAttachmentsList(docType As MarshallerObjects.AttachmentDocType, DiNo As String, fy As String, Id As String) As MarshallerObjects.AttachmentLookupdata
        Dim output As New MarshallerObjects.AttachmentLookupdata
        On Error Resume Next
        If InitServiceWrapper() Then
            If Not Connected Then
                Connecting = True
                Err.Clear()
                appToken = serviceWrapper.Connect("Stores")
                If Err.Number <> 0 Then Connecting = False
                While Connecting
                    Application.DoEvents()
                End While
            End If

            ' If this call raises, Resume Next skips the assignment, and the empty lookup object
            ' created above is returned.
            output = serviceWrapper.GetAttachmentsList(appToken, ApplicationID, docType, Id, DiNo, fy)
        Else
            ShowServiceError()
        End If

        Return output
    End Function
    'GetAttachmentsList
    Public Shared Sub DisplayAttachment(docType As MarshallerObjects.AttachmentDocType, DiNo As String, fy As String, Id As String, attachmentIdx As Integer)
        On Error Resume Next
        If InitServiceWrapper() Then
            If Not Connected Then
                Connecting = True
                Err.Clear()
                appToken = serviceWrapper.Connect("Stores")
                If Err.Number <> 0 Then Connecting = False
                While Connecting
                    Application.DoEvents()
                End While
            End If

            serviceWrapper.DisplayAttachment(appToken, ApplicationID, docType, Id, DiNo, fy, attachmentIdx)
            If Err.Number <> 0 Then ShowServiceError()
        Else
            ShowServiceError()
        End If
    End Sub
    'DisplayAttachment

    Friend Shared Function Disconnect() As Boolean
        On Error Resume Next
        ' Returns False only when no wrapper was ever created; otherwise it returns True, even if
        ' the wrapper's Disconnect raises, because errors are resumed past.
        If serviceWrapper Is Nothing Then
            Disconnect = False
        Else
            Disconnecting = True
            serviceWrapper.Disconnect(appToken)
            Disconnect = True
        End If
    End Function
    'Disconnect
    Private Shared Function InitServiceWrapper() As Boolean
        On Error Resume Next
        If serviceWrapper Is Nothing Then
            serviceWrapper = New Wrappers.ServiceWrapper
            ' A failed construction leaves serviceWrapper as Nothing, so the next call tries
            ' again.
            If Err.Number <> 0 Then
                InitServiceWrapper = False
            Else
                InitServiceWrapper = True
            End If
        Else
            InitServiceWrapper = True
        End If
    End Function
    'InitServiceWrapper

    Private Shared Sub serviceWrapper_ChannelClosed(sender As Object, e As EventArgs) Handles serviceWrapper.ChannelClosed
        ' Resetting every flag ends any wait loop still running and makes the next public call
        ' connect again for a new token.
        Disconnected = True
        Disconnecting = False
        Connected = False
        Connecting = False
    End Sub
    'serviceWrapper_ChannelClosed

    Private Shared Sub serviceWrapper_ChannelOpened(sender As Object, e As EventArgs) Handles serviceWrapper.ChannelOpened
        Connected = True
        Connecting = False
    End Sub
    'serviceWrapper_ChannelOpened

    Private Shared Sub ShowServiceError()
        MessageBox.Show("Failed to connect to TELTANOR/OASIS Services. Please try restarting Controlcenter.",
                    "TELTANOR/OASIS Service unreachable",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error)
    End Sub
    'ShowServiceError
End Class
'AttachmentsManager
