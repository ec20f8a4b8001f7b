Imports TELTANORSystem.TELTANORNetBase


''' <summary>
''' Shared-only security state for QSTORES, with a private constructor so it cannot be instantiated.
''' InitSystemSecurity resolves the global access flag, and the other members combine it with
''' per-node flags.
''' </summary>
Public NotInheritable Class SystemSecurityManager


    Private Sub New()

    End Sub

    Private Shared __Node2TaskMap As New Dictionary(Of String, String)
    Private Shared __Node2EnabledMap As New Dictionary(Of String, Boolean)
    Private Shared __Node2WritableMap As New Dictionary(Of String, Boolean)

    Private Shared _isInitialized As Boolean = False

    ''' <summary>
    ''' For each node, updates the wait message with its progress, for example "(3 of 10)". Module
    ''' and task nodes query their enabled and access flags. Enabled needs "Y". Writable needs
    ''' access "W", a global flag of "W" and GlobalWriteAccess. The global flag comes from
    ''' InitSystemSecurity, which should run first.
    ''' </summary>
    Public Shared Sub ResolveLinkNodeSecurity(linkNodes() As LinkNode)

        If linkNodes Is Nothing Then Exit Sub
        Dim i As Integer = 0
        Dim iCount As Integer = linkNodes.Length
        Dim taskName As String = Nothing

        For Each node As LinkNode In linkNodes

            i += 1
            taskName = Trim$(node.ModuleOrTaskName)
            Dim waitMsg As String = "Resolving security for module: " & taskName
            waitMsg &= " (" & i.ToString & " of " & iCount.ToString & ")"
            frmWait.WaitMessage = waitMsg
            ' Lets the wait form repaint between the blocking security queries.
            Application.DoEvents()

            If node.IsModule Then
                Dim vEnabled As String =
                    QSSXDSProxy.SecurityRetrieveEnabledFlag("QSTORES",
                    taskName, "", True)
                Dim vAccess As String =
                        QSSXDSProxy.SecurityRetrieveAccessFlag("QSTORES",
                        taskName, "", True)
                node.Enabled = (vEnabled = "Y")
                node.Writable =
                    ((vAccess = "W") AndAlso
                     (__GlobalSecurityFlag = "W") AndAlso
                     TELTANORGlobal.GlobalWriteAccess)

            ElseIf node.IsTask Then
                Dim vEnabled As String =
                    QSSXDSProxy.SecurityRetrieveEnabledFlag("QSTORES",
                    taskName, "", True)
                Dim vAccess As String =
                        QSSXDSProxy.SecurityRetrieveAccessFlag("QSTORES",
                        taskName, "", True)
                node.Enabled = (vEnabled = "Y")
                ' Stops in the debugger on a disabled task. Outside a debugger this line has no
                ' effect.
                If (node.Enabled = False) AndAlso System.Diagnostics.Debugger.IsAttached Then System.Diagnostics.Debugger.Break()
                node.Writable = ((vAccess = "W") AndAlso
                                 (__GlobalSecurityFlag = "W") AndAlso
                                 TELTANORGlobal.GlobalWriteAccess)
            Else
                ' Nodes that are neither modules nor tasks are always enabled and read-only.
                node.Enabled = True
                node.Writable = False
            End If

        Next

    End Sub

    ''' <summary>
    ''' The global flag is fetched once per process, guarded by __GlobalSecFlagResolved. Any answer
    ''' other than "R", including an empty one, is treated as "W". Every call marks the manager as
    ''' initialised.
    ''' </summary>
    Public Shared Sub InitSystemSecurity()

        If Not __GlobalSecFlagResolved Then

            Call QSSXDSProxy.SecurityRequestForModule("QSTORES", "STORES")
            Call QSSXDSProxy.SecurityRetrieveForModule("QSTORES", "STORES", True, True)
            __GlobalSecurityFlag = QSSXDSProxy.SecurityRetrieveAccessFlag("QSTORES", "STORES", "", True)

            If Not (__GlobalSecurityFlag = "R") Then __GlobalSecurityFlag = "W"
            __GlobalSecFlagResolved = True

        End If

        _isInitialized = True

    End Sub

    Public Shared ReadOnly Property IsInitialized As Boolean
        Get
            Return _isInitialized
        End Get
    End Property


    '   Function to test security flags
    Public Shared Function IsApplicationWritable() As Boolean

        ' Returns False before initialisation, whatever the global flags hold.
        Return ((IsInitialized) AndAlso
                (__GlobalSecurityFlag = "W") AndAlso
                TELTANORGlobal.GlobalWriteAccess)

    End Function

    '   Function to test security flags
    Public Shared Function IsNodeWritable(nodeID As String) As Boolean

        If Not IsInitialized Then Return False
        ' Node IDs not in the map count as writable. ContainsKey throws ArgumentNullException for
        ' a Nothing nodeID.
        If (__Node2WritableMap.ContainsKey(nodeID)) Then Return __Node2WritableMap.Item(nodeID)
        Return True

    End Function

    Public Shared Function IsNodeEnabled(nodeID As String) As Boolean

        If Not IsInitialized Then Return False
        ' This follows the same rule as IsNodeWritable: False before initialisation, and True for
        ' unknown node IDs.
        If (__Node2EnabledMap.ContainsKey(nodeID)) Then Return __Node2EnabledMap.Item(nodeID)
        Return True

    End Function


End Class
