' Hosts a fixed column of twenty ucTrackingTrans panels, each holding one transaction code with
' its parameters, seeds the first eight from a default list, and stores the whole column as one
' fixed-width string. Panels raise events back to the container, which reorders them by copying or
' swapping their TransactionInfo rather than moving the controls, moves focus on arrow keys, and
' saves settings after each user change. LoadingPanels is the shared flag that mutes those
' handlers while the container rewrites panels itself, so bulk operations raise it first and lower
' it afterwards. Each save also raises ExcludedTransactionsListChanged with the default codes that
' no panel currently holds.
Option Strict On
Imports System.Text

Public Class ucTrackingTransContainer


    Private Shared ReadOnly BLANK_DATE As DateTime = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
    Public Shared ReadOnly PANELSERIALIZATIONSIZE As Integer = 30
    Public Shared ReadOnly PANELCOUNT As Integer = 20
    ''' <summary>
    ''' 30 characters per panel times 20 panels gives 600; ToString produces a string of this length
    ''' and LoadPanelsFromSerializedString cuts it back into 20 slices of 30, one per panel in
    ''' position order.
    ''' </summary>
    Public Shared ReadOnly SERIALIZATIONSIZE As Integer = PANELSERIALIZATIONSIZE * PANELCOUNT
    ''' <summary>
    ''' LoadTransactionPanels reads _defaultTransactionInfo(i - 1) for every i up to this count, so
    ''' it must not exceed the eight entries in that array.
    ''' </summary>
    Public Shared ReadOnly DEFAULTPANELCOUNT As Integer = 8

    ''' <summary>
    ''' The default codes in display order; ResetToDefaultTransactionPanels copies entry k into the
    ''' panel at position k + 1, and GetExcludedTransactionTypes compares panel codes against this
    ''' list.
    ''' </summary>
    Private _defaultTransactionInfo() As ucTrackingTrans.TransactionInfoDef = _
        New ucTrackingTrans.TransactionInfoDef() _
        {New ucTrackingTrans.TransactionInfoDef("IS", Nothing, Nothing, BLANK_DATE, BLANK_DATE), _
         New ucTrackingTrans.TransactionInfoDef("CR", Nothing, Nothing, BLANK_DATE, BLANK_DATE), _
         New ucTrackingTrans.TransactionInfoDef("BI", Nothing, Nothing, BLANK_DATE, BLANK_DATE), _
         New ucTrackingTrans.TransactionInfoDef("CA", Nothing, Nothing, BLANK_DATE, BLANK_DATE), _
         New ucTrackingTrans.TransactionInfoDef("OR", Nothing, Nothing, BLANK_DATE, BLANK_DATE), _
         New ucTrackingTrans.TransactionInfoDef("BO", Nothing, Nothing, BLANK_DATE, BLANK_DATE), _
         New ucTrackingTrans.TransactionInfoDef("RE", Nothing, Nothing, BLANK_DATE, BLANK_DATE), _
         New ucTrackingTrans.TransactionInfoDef("AD", Nothing, Nothing, BLANK_DATE, BLANK_DATE)}
    ''' <summary>
    ''' Slot k holds the panel whose PositionIndex is k + 1; slot 0 is the designer panel trns_1 and
    ''' the other slots are filled at runtime.
    ''' </summary>
    Private _transactionPanels(PANELCOUNT - 1) As ucTrackingTrans
    ''' <summary>
    ''' True while the container itself writes panel contents, so that the panel event handlers
    ''' neither save settings nor reorder panels during those writes.
    ''' </summary>
    Private _loadingPanels As Boolean = False

    Public Event UpArrowPressedOnFirstLine(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ExcludedTransactionsListChanged(ByVal sender As Object, ByVal exclTrans() As ucTrackingTrans.TransactionInfoDef)

    Public Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            PerformStartupChores()
        Catch ex As Exception

        End Try
    End Sub
    Private Function GetActivePanelCount() As Integer
        'returns the count of panels with transactions in them
        Dim cnt As Integer = 0
        For Each pnel As ucTrackingTrans In TransactionPanels
            ' Counts the non-empty panels but does not check where they are; callers treat the
            ' count as the position of the last filled panel, which holds only while filled panels
            ' stay packed from position 1, as HandlePanelActivated tries to keep them.
            cnt = CInt(IIf(pnel.IsNull, cnt, cnt + 1))
        Next
        Return cnt
    End Function

    Private Sub PerformStartupChores()
        Try

            LoadTransactionPanels()

        Catch ex As Exception
        End Try
    End Sub
    Private Sub LoadTransactionPanels()
        ' Raised for the whole build so that events from panels being filled here do not overwrite
        ' the saved settings.
        LoadingPanels = True

        With Me.trns_1
            .TransactionInfo = DefaultTransactionInfo(0)
            .PositionIndex = 1
            .OwningContainer = Me
        End With
        Me.TransactionPanels(0) = Me.trns_1

        Try
            ' Removing before adding leaves exactly one subscription even if this runs again on
            ' the same panel; removing a handler that is not attached does nothing.
            RemoveHandler Me.trns_1.TransactionTypeChanged, AddressOf HandleTransactionTypeChanged
            AddHandler Me.trns_1.TransactionTypeChanged, AddressOf HandleTransactionTypeChanged

            RemoveHandler Me.trns_1.ParameterValueChanged, AddressOf HandleParameterValueChanged
            AddHandler Me.trns_1.ParameterValueChanged, AddressOf HandleParameterValueChanged

            RemoveHandler Me.trns_1.PanelActivated, AddressOf HandlePanelActivated
            AddHandler Me.trns_1.PanelActivated, AddressOf HandlePanelActivated

            RemoveHandler Me.trns_1.PanelDeactivated, AddressOf HandlePanelDeactivated
            AddHandler Me.trns_1.PanelDeactivated, AddressOf HandlePanelDeactivated

            RemoveHandler Me.trns_1.NavigationKeyPressed, AddressOf HandleNavigationKeyPressed
            AddHandler Me.trns_1.NavigationKeyPressed, AddressOf HandleNavigationKeyPressed
        Catch ex As Exception
        End Try

        ' Builds positions 2 to 20; a position up to DEFAULTPANELCOUNT gets default entry i - 1
        ' (position 3 gets the third default), and later positions keep the new panel's initial
        ' contents.
        For i As Integer = 2 To PANELCOUNT
            Dim pnel As New ucTrackingTrans
            With pnel
                .Name = "trns_" & i.ToString
                If i <= DEFAULTPANELCOUNT Then
                    .TransactionInfo = DefaultTransactionInfo(i - 1)
                End If
                .PositionIndex = i
                .OwningContainer = Me
            End With
            Me.TransactionPanels(i - 1) = pnel
            Try
                RemoveHandler pnel.TransactionTypeChanged, AddressOf HandleTransactionTypeChanged
                AddHandler pnel.TransactionTypeChanged, AddressOf HandleTransactionTypeChanged

                RemoveHandler pnel.ParameterValueChanged, AddressOf HandleParameterValueChanged
                AddHandler pnel.ParameterValueChanged, AddressOf HandleParameterValueChanged

                RemoveHandler pnel.PanelActivated, AddressOf HandlePanelActivated
                AddHandler pnel.PanelActivated, AddressOf HandlePanelActivated

                RemoveHandler pnel.PanelDeactivated, AddressOf HandlePanelDeactivated
                AddHandler pnel.PanelDeactivated, AddressOf HandlePanelDeactivated

                RemoveHandler pnel.NavigationKeyPressed, AddressOf HandleNavigationKeyPressed
                AddHandler pnel.NavigationKeyPressed, AddressOf HandleNavigationKeyPressed
            Catch ex As Exception
            End Try
            ' Position i goes into row i - 1 of column 0, so the on-screen order matches the array
            ' order.
            Me.tlpTransactions.Controls.Add(pnel, 0, i - 1)
        Next

        LoadingPanels = False

    End Sub
    Public Function GetCurrentlyActivePanel() As ucTrackingTrans
        Dim thepnl As ucTrackingTrans = Nothing
        Try
            ' ActiveControl is the child that holds focus; TryCast gives Nothing when that child
            ' is not a panel, so every caller checks for Nothing.
            thepnl = TryCast(Me.ActiveControl, ucTrackingTrans)
        Catch ex As Exception
        End Try
        Return thepnl
    End Function
    Public Sub DeleteCurrentlyActiveTransactionPanel()
        Try
            Dim ap As ucTrackingTrans = Me.GetCurrentlyActivePanel
            If ap IsNot Nothing Then
                If ap.IsNull Then
                    Exit Sub
                End If
                ' An empty panel is left alone. Otherwise clearing it frees its code, and the
                ' event reports the new excluded list to listeners.
                ap.ClearEverything()
                RaiseEvent ExcludedTransactionsListChanged(Me, GetExcludedTransactionTypes)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub ClearCurrentlyActiveTransactionParms()
        Try
            Dim ap As ucTrackingTrans = Me.GetCurrentlyActivePanel
            If ap IsNot Nothing Then
                If ap.IsNull Then
                    Exit Sub
                End If
                ap.ClearParameterValues()
                ' After the values are cleared, focus moves to the panel's first entry field.
                ap.txtFromNo.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Function ValidateData(ByVal deleg As MasterfileBroker.MessageDisplayer) As Boolean
        ' At least one filled panel is required; the message goes through the delegate only when
        ' one is given, and focus moves to the top panel.
        If Me.GetActivePanelCount <= 0 Then
            If deleg IsNot Nothing Then
                deleg("Please select at least one transaction type")
            End If
            Me.TransactionPanels(0).Focus()
            Return False
        End If
        ' Every panel validates, empty or not; the first failure stops the loop and returns False,
        ' and the panel itself reports any message.
        For Each trns As ucTrackingTrans In Me.TransactionPanels
            If Not trns.ValidateData(deleg) Then
                Return False
            End If
        Next
        Return True
    End Function

    Public Sub ClearAllParmValues()
        Dim ctr As Integer
        Try
            ' The Finally clears the flag even if a panel throws partway through, so the handlers
            ' are not left muted.
            Me.LoadingPanels = True
            For ctr = 0 To _transactionPanels.Length - 1
                _transactionPanels(ctr).ClearParameterValues()
            Next
        Catch ex As Exception
        Finally
            Me.LoadingPanels = False
        End Try
    End Sub

    ''' <summary>
    ''' For each default code, scans all panels for that code and appends the codes it does not
    ''' find, in default order. For example, if the panels hold only IS and CR, the result is the
    ''' other six defaults starting with BI. When every default is present the result stays Nothing
    ''' rather than an empty array, and without panels the whole default list is returned.
    ''' </summary>
    Private Function GetExcludedTransactionTypes() As ucTrackingTrans.TransactionInfoDef()
        Dim excltr() As ucTrackingTrans.TransactionInfoDef = Nothing
        Try
            Dim ct As Integer
            If Me.TransactionPanels Is Nothing Then
                Return DefaultTransactionInfo
            End If
            If Me.TransactionPanels.Length <= 0 Then
                Return DefaultTransactionInfo
            End If
            ct = 0
            For i As Integer = 0 To Me.DefaultTransactionInfo.Length - 1
                Dim fnd As Boolean = False
                For j As Integer = 0 To Me.TransactionPanels.Length - 1
                    fnd = Me.TransactionPanels(j).TransactionInfo.TransCode = Me.DefaultTransactionInfo(i).TransCode
                    If fnd Then
                        Exit For
                    End If
                Next
                If Not fnd Then
                    ' The array grows by one entry per missing code, so its length always equals
                    ' ct.
                    ReDim Preserve excltr(ct)
                    excltr(ct) = Me.DefaultTransactionInfo(i)
                    ct += 1
                End If
            Next
        Catch ex As Exception
        End Try
        Return excltr
    End Function
    Private Sub DisplayExcludedTransactionTypes(ByVal ett() As ucTrackingTrans.TransactionInfoDef)
        Try
            If ett Is Nothing Then
                Exit Sub
            End If

            If ett.Length <= 0 Then
                Exit Sub
            End If

            For Each t As ucTrackingTrans.TransactionInfoDef In ett

            Next
        Catch ex As Exception
        End Try
    End Sub
    Public Sub ResetAllPanels()
        Dim ctr As Integer
        Try
            Me.LoadingPanels = True
            ' Clears every panel under the flag, then puts focus on position 1.
            For ctr = 0 To Me.TransactionPanels.Length - 1
                Me.TransactionPanels(ctr).ClearEverything()
            Next
            Me.TransactionPanels(0).Focus()
        Catch ex As Exception
        Finally
            Me.LoadingPanels = False
        End Try
    End Sub
    ''' <summary>
    ''' Handles a panel's request to move to a 1-based position. No-op moves, empty senders and
    ''' empty targets are ignored. A move down to the last filled position or up to position 1
    ''' rotates every panel in between by one; any other target swaps the sender only with its
    ''' immediate neighbour in that direction, whatever the distance.
    ''' </summary>
    Public Sub RequestPositionChange(ByVal sender As ucTrackingTrans, ByVal requestedPositionIdx As Integer)


        Try

            With sender

                If requestedPositionIdx = .PositionIndex Then Exit Sub


                If .IsNull Then
                    Exit Sub
                End If

                'resolve deactivated panel to last included transaction line
                requestedPositionIdx = CInt(IIf(requestedPositionIdx = PANELCOUNT, Me.GetActivePanelCount, requestedPositionIdx))

                If requestedPositionIdx < 1 OrElse requestedPositionIdx > PANELCOUNT Then Exit Sub
                Dim pnel2 As ucTrackingTrans = Me.TransactionPanels(requestedPositionIdx - 1)
                If pnel2.IsNull Then

                Else
                    If requestedPositionIdx > .PositionIndex Then 'downward
                        If (requestedPositionIdx - .PositionIndex) >= 1 Then
                            If requestedPositionIdx = Me.GetActivePanelCount Then
                                'move all non-null panels from after current position to requestedPositionIdx upwards

                                Dim t As ucTrackingTrans.TransactionInfoDef = .TransactionInfo

                                ' The sender's info is saved in t first because this loop
                                ' overwrites its slot. With the sender at 2 and a target of 5,
                                ' slots 3, 4 and 5 shift up into 2, 3 and 4, and the saved info
                                ' lands in 5.
                                For idx As Integer = .PositionIndex + 1 To requestedPositionIdx
                                    Me.TransactionPanels(idx - 2).TransactionInfo = Me.TransactionPanels(idx - 1).TransactionInfo
                                Next

                                Me.TransactionPanels(requestedPositionIdx - 1).TransactionInfo = t

                            Else
                                Try
                                    ' TransactionPanels(.PositionIndex) is the next position down
                                    ' because the array is zero-based.
                                    pnel2 = Me.TransactionPanels(.PositionIndex)
                                    If pnel2 IsNot Nothing AndAlso Not pnel2.IsNull Then
                                        Me.SwapPanelValues(sender, pnel2)
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If


                    Else 'upward
                        If (.PositionIndex - requestedPositionIdx) >= 1 Then
                            If requestedPositionIdx = 1 Then
                                'move all non-null panels (up to panel befor current position) to subsequent positions
                                Dim t As ucTrackingTrans.TransactionInfoDef = .TransactionInfo

                                ' The mirror rotation: with the sender at 4, slots 3, 2 and 1
                                ' shift down into 4, 3 and 2, and the saved info goes to position
                                ' 1.
                                For idx As Integer = .PositionIndex - 1 To 1 Step -1
                                    Me.TransactionPanels(idx).TransactionInfo = Me.TransactionPanels(idx - 1).TransactionInfo
                                Next

                                Me.TransactionPanels(0).TransactionInfo = t

                            Else
                                Try
                                    ' Index PositionIndex - 2 is the position directly above the
                                    ' sender.
                                    pnel2 = Me.TransactionPanels(.PositionIndex - 2)
                                    If pnel2 IsNot Nothing AndAlso Not pnel2.IsNull Then
                                        Me.SwapPanelValues(sender, pnel2)
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Every swap in this class goes through the shared ucTrackingTrans.SwapTransactionPanels.
    ''' </summary>
    Public Sub SwapPanelValues(ByVal panel1 As ucTrackingTrans, ByVal panel2 As ucTrackingTrans)
        ucTrackingTrans.SwapTransactionPanels(panel1, panel2)
    End Sub
    Public Sub LoadPanelsFromSerializedString(ByVal str As String)
        Dim ctr As Integer
        ' Blank or whitespace-only input returns early and leaves the panels as they are.
        If String.IsNullOrEmpty(Trim(str)) Then Exit Sub
        ' Brings the input to SERIALIZATIONSIZE characters so the split below gives one
        ' 30-character slice for each of the 20 panels.
        str = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(str, SERIALIZATIONSIZE, " "c, True)
        Dim ar() As String = modGlobal.SplitStringIntoFixedSizeStringArray(str, PANELSERIALIZATIONSIZE)
        Me.LoadingPanels = True
        ctr = 0
        For Each s As String In ar
            ' Slice n is parsed by the TransactionInfoDef string constructor into the panel at
            ' position n + 1.
            Me.TransactionPanels(ctr).TransactionInfo = New ucTrackingTrans.TransactionInfoDef(s)
            ctr += 1
        Next
        Me.LoadingPanels = False
    End Sub
    Public Sub ResetToDefaultTransactionPanels()
        ' ResetAllPanels lowers the flag when it finishes, so it is raised again before the
        ' defaults go into positions 1 to 8; positions 9 to 20 stay cleared.
        Me.ResetAllPanels()

        Dim i As Integer = 0
        Me.LoadingPanels = True
        For Each d As ucTrackingTrans.TransactionInfoDef In Me.DefaultTransactionInfo
            Me.TransactionPanels(i).TransactionInfo = Me.DefaultTransactionInfo(i)
            i += 1
        Next

        Me.LoadingPanels = False
    End Sub
    Public Sub SaveSettings()
        ' The stored value is this container's ToString, held in a module-level variable that
        ' LoadSettings reads back.
        modGlobal.__SettingsOnlineTrackingTransactions = Me.ToString

        RaiseEvent ExcludedTransactionsListChanged(Me, GetExcludedTransactionTypes)
    End Sub
    Public Sub LoadSettings()
        LoadPanelsFromSerializedString(modGlobal.__SettingsOnlineTrackingTransactions)
    End Sub

    Public Overrides Function ToString() As String
        Dim sb As New StringBuilder
        For Each trns As ucTrackingTrans In Me.TransactionPanels
            sb.Append(trns.ToString)
        Next
        ' The panel strings are concatenated in position order and then fixed to 600 characters;
        ' reloading lines up only if each panel writes exactly 30 characters.
        Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(sb.ToString, SERIALIZATIONSIZE, " "c, True)
    End Function
    <System.ComponentModel.Browsable(True)> _
    Public ReadOnly Property DefaultTransactionInfo() As ucTrackingTrans.TransactionInfoDef()
        Get
            Return _defaultTransactionInfo
        End Get

    End Property
    ''' <summary>
    ''' Readable from outside, but only this class changes it.
    ''' </summary>
    Public Property LoadingPanels() As Boolean
        Get
            Return _loadingPanels
        End Get
        Private Set(ByVal value As Boolean)
            _loadingPanels = value
        End Set
    End Property


    <System.ComponentModel.Browsable(True)> _
    Public Property TransactionPanels() As ucTrackingTrans()
        Get
            Return _transactionPanels
        End Get
        Private Set(ByVal value() As ucTrackingTrans)
            _transactionPanels = value
        End Set
    End Property
    Private Sub HandleTransactionTypeChanged(ByVal sender As Object, ByVal info As ucTrackingTrans.TransactionInfoDef)
        ' A user change of a type or a parameter is saved at once, except while the container is
        ' loading.
        If Not Me.LoadingPanels Then Me.SaveSettings()
    End Sub
    Private Sub HandleParameterValueChanged(ByVal sender As Object, ByVal info As ucTrackingTrans.TransactionInfoDef)
        If Not Me.LoadingPanels Then Me.SaveSettings()
    End Sub
    Private Sub HandlePanelActivated(ByVal sender As Object, ByVal info As ucTrackingTrans.TransactionInfoDef) 'handler when panel is activated, will check if preceding panels are active or not
        If Me.LoadingPanels Then Exit Sub
        If sender Is Nothing Then Exit Sub
        Dim t As ucTrackingTrans = CType(sender, ucTrackingTrans)
        If t Is Nothing Then Exit Sub
        If t.PositionIndex = 1 Then Exit Sub

        Dim pnl As ucTrackingTrans = Nothing
        ' Finds the first empty position above the newly filled panel and swaps into it, keeping
        ' filled panels packed from the top. For example, with positions 1 to 3 filled, filling
        ' position 6 moves that content to 4. After a swap the handler returns without calling
        ' SaveSettings; otherwise it saves.
        For i As Integer = 1 To t.PositionIndex - 1
            pnl = Me.TransactionPanels(i - 1)
            If pnl.IsNull Then
                Me.SwapPanelValues(pnl, t)
                Exit Sub
            End If
        Next
        Me.SaveSettings()
    End Sub
    Private Sub HandlePanelDeactivated(ByVal sender As Object, ByVal info As ucTrackingTrans.TransactionInfoDef)
        If Me.LoadingPanels Then Exit Sub
        If sender Is Nothing Then Exit Sub
        Dim t As ucTrackingTrans = CType(sender, ucTrackingTrans)
        If t Is Nothing Then Exit Sub

        ' Panels past the last filled position need no compaction.
        If t.PositionIndex > Me.GetActivePanelCount Then Exit Sub

        'If deleting a panel then do not swap unless it is not the last panel
        Dim pnl As ucTrackingTrans = Nothing
        ' Position 20 has no next panel; for any other position, index PositionIndex is the next
        ' position down.
        If t.PositionIndex < PANELCOUNT Then pnl = Me.TransactionPanels(t.PositionIndex)

        If pnl IsNot Nothing Then
            ' One swap moves the gap down by a single step. With 1, 3 and 4 filled and position 2
            ' deactivated, the count is 3, so 2 and 3 swap and the gap moves to position 3.
            If Not pnl.IsNull Then Me.SwapPanelValues(t, pnl)
        End If

        Try
            ' If the slot at this position is now empty and not the first, focus goes to the panel
            ' above; otherwise it stays on this position.
            If Me.TransactionPanels(t.PositionIndex - 1).IsNull AndAlso t.PositionIndex >= 2 Then
                Me.TransactionPanels(t.PositionIndex - 2).Focus()
            Else
                Me.TransactionPanels(t.PositionIndex - 1).Focus()
            End If
        Catch ex As Exception
        End Try


        Me.SaveSettings()

    End Sub

    Private Sub HandleNavigationKeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'Up arrow moves the focus to the above transaction line
        If Me.LoadingPanels Then Exit Sub
        If sender Is Nothing Then Exit Sub
        Dim t As ucTrackingTrans = CType(sender, ucTrackingTrans)
        If t Is Nothing Then Exit Sub
        ' Up on position 1 raises UpArrowPressedOnFirstLine so the host can take focus; Up
        ' elsewhere focuses the position above (index n - 2). Down focuses index n, the next
        ' position, except at position 20. Other keys are ignored.
        If e.KeyCode = Windows.Forms.Keys.Up Then
            'Move focus Up
            If t.PositionIndex = 1 Then
                RaiseEvent UpArrowPressedOnFirstLine(Me, System.EventArgs.Empty)
            Else
                Try
                    Me.TransactionPanels(t.PositionIndex - 2).Focus()
                Catch ex As Exception
                End Try
                Exit Sub
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.Down Then
            'move focus down
            If t.PositionIndex = PANELCOUNT Then Exit Sub
            Try
                Me.TransactionPanels(t.PositionIndex).Focus()
            Catch ex As Exception
            End Try
            Exit Sub
        End If
    End Sub

End Class
