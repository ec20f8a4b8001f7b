' Hosts a stock tracking search control inside a container panel and wires the form's menu items
' and toolbar buttons to it. The constructor sets up the status strips and icons; the
' ShowTrackingSearchControl overloads create the control on first use, can prefill warehouse, year
' and stock number, and then run its stock validation. One click handler routes every menu and
' toolbar click by matching parts of the sender's name. A second handler copies each toolbar
' button's enabled state to the menu item of the same name with "tsm" in place of "tsb". On
' closing, the control's settings are saved before the form is disposed.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Classes.DataGridViewExtensions
Imports TELTANORSystem.QSSGUICore
Imports TELTANORSystem.TELTANORNetBase

Public Class frmStockTracking


    ''' <summary>
    ''' Created in setUpStatusStrips and used by DisplayStatus; it stays Nothing if startup fails
    ''' before that step.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager

#Region "Constructor"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Must run after InitializeComponent, because every startup step touches designer-created
        ' controls.
        PerformStartupChores()
    End Sub

#End Region

#Region "AutoStart"

    Private Sub PerformStartupChores()

        ' Any exception here is swallowed, and the steps after the failing one are skipped without
        ' notice.
        Try

            setUpStatusStrips()

            pnlContainer.BringToFront()

            SetupMenuIcons()

            SetupIcons()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub setUpStatusStrips()

        _SSManager = New TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.Standard, DATA_FORM_MODE.BROWSE_MODE)

        _SSManager.DataAccessModePanel.Visible = False
    End Sub

    Private Sub SetupMenuIcons()

        ' Icons are looked up by key and turned into bitmaps; SetupIcons uses the same keys for
        ' the matching toolbar buttons, so both places show the same image.
        tsmShowStatus.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSSTUDENTINFO24").ToBitmap

        tsmExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsmView.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap

        tsmDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        tsmClearSelection.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap

        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsmClearTransactionParms.Image = TELTANORGlobal.GetTELTANORIcon("icoCOMMON_PROPERTIES_DOC24UNCHECK").ToBitmap

        tsmResetTrackingPanels.Image = TELTANORGlobal.GetTELTANORIcon("icoGET24").ToBitmap
    End Sub

    Private Sub SetupIcons()

        tsbDelete.ToolTipText = "Delete current transaction panel [Ctrl+F8]"

        tsbDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        tsbClearSelection.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap

        tsbClearSelection.ToolTipText = "Clear Selection [Ctrl+F1]"

        tsbClearTransactionParms.ToolTipText = "Clear current transaction parms [Ctrl+Shift+F1]"

        tsbClearTransactionParms.Image = TELTANORGlobal.GetTELTANORIcon("icoCOMMON_PROPERTIES_DOC24UNCHECK").ToBitmap

        tsbResetTrackingPanels.Image = TELTANORGlobal.GetTELTANORIcon("icoGET24").ToBitmap

        tsbResetTrackingPanels.ToolTipText = "Reset transaction selection [Ctrl+Shift+R]"

        tsbView.ToolTipText = "Retrieve Data [F3]"

        tsbView.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap

        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsbStopSearching.ToolTipText = "Stop Searching"

        tsbStopSearching.Image = TELTANORGlobal.GetTELTANORIcon("icoALARM24").ToBitmap
    End Sub

#End Region

    ''' <summary> sets value on the status strips
    ''' </summary>
    ''' <param name="message"></param>
    ''' <remarks></remarks>
    Public Sub DisplayStatus(ByVal message As String)

        ' A null or empty message clears the strip. Otherwise the message is set, and the strip is
        ' cleared instead if setting it throws.
        If String.IsNullOrEmpty(message) = False Then
            Try
                _SSManager.setStatusMessage(message)
            Catch ex As Exception
                _SSManager.clearStatusMessage()
            End Try
        Else
            Try
                _SSManager.clearStatusMessage()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the Tracking Search Control in the container
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ShowTrackingSearchControl()

        'Show form in order to solve display problem
        Try
            ' Hiding and then showing the form makes it visible before the search control is added
            ' to the panel.
            Me.Visible = False
            Show()
        Catch e As Exception
        End Try

        ' The control is created only once and reused on later calls; IsOnStandAloneLookup is set
        ' only at creation.
        If CtrlTrackingSearch Is Nothing Then
            CtrlTrackingSearch = New ucStockTracking With {.IsOnStandAloneLookup = True,
                                                           .Dock = DockStyle.Fill}
        End If

        tsbView.Enabled = True
        tsbClearSelection.Enabled = True
        pnlContainer.Controls.Add(CtrlTrackingSearch)
        CtrlTrackingSearch.BringToFront()
        ' Focus goes to the stock number box, so the user can type straight away.
        CtrlTrackingSearch.txtStockNo.Focus()
    End Sub

    Public Sub ShowTrackingSearchControl(ByVal stockRec As MasterfileBroker.STOCKRecord)

        ' A Nothing record falls back to the empty search control instead of prefilling.
        If stockRec Is Nothing Then
            ShowTrackingSearchControl()
            Exit Sub
        End If

        ' The record's WhNo, YrNo and SkNo fill the warehouse, fiscal year and stock number boxes.
        ShowTrackingSearchControl(stockRec.WhNo, stockRec.YrNo, stockRec.SkNo)
    End Sub

    Public Sub ShowTrackingSearchControl(ByVal wh As String, ByVal fy As String, skNo As String)

        ShowTrackingSearchControl()

        With CtrlTrackingSearch
            .txtWH.Text = wh
            .txtFY.Text = fy
            .txtStockNo.Text = skNo
            ' Validation is called directly, with the form as sender, after the three boxes are
            ' filled, so the prefilled stock is checked just as typed input would be.
            .HandleStockValidation(Me, EventArgs.Empty)
        End With
    End Sub

    ''' <summary>
    ''' Nothing until the first ShowTrackingSearchControl call; the click and closing handlers
    ''' depend on it being set.
    ''' </summary>
    Public Property CtrlTrackingSearch As ucStockTracking

    Private Sub CentralMenuClickHandler(sender As Object, e As EventArgs) Handles tsbView.Click, tsbClearSelection.Click, tsmShowStatus.Click, tsbPrintScreen.Click,
            tsmExit.Click, tsmView.Click, tsmClearSelection.Click, tsmExpandCollapse.Click, tsmPrintScreen.Click, tsbExpandCollapse.Click, tsmDelete.Click, tsmResetTrackingPanels.Click,
            tsmClearTransactionParms.Click, tsbDelete.Click, tsbClearTransactionParms.Click, tsbResetTrackingPanels.Click

        HandleMenuItemClick(sender, e)
    End Sub

    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) _
        Handles tsbStopSearching.EnabledChanged, tsbView.EnabledChanged, tsbClearSelection.EnabledChanged, tsbExpandCollapse.EnabledChanged, tsbDelete.EnabledChanged,
                    tsbClearTransactionParms.EnabledChanged, tsbResetTrackingPanels.EnabledChanged

        If sender IsNot Nothing Then
            ' Every event in the Handles list comes from a ToolStripButton, so the cast holds for
            ' these senders.
            Dim tsb = CType(sender, ToolStripButton)
            ' Swaps the three-letter prefix, so "tsbDelete" becomes "tsmDelete".
            Dim name As String = "tsm" + tsb.Name.Substring(3)
            Dim menuItem As ToolStripMenuItem = Nothing
            For I As Integer = 0 To mnuMain.Items.Count - 1
                Try
                    ' Every top-level menu is searched. A top item that is not a ToolStripMenuItem
                    ' throws and is skipped, and a missing name gives Nothing.
                    menuItem = CType(CType(mnuMain.Items(I), ToolStripMenuItem).DropDownItems(name), ToolStripMenuItem)
                Catch ex As Exception
                    Continue For
                End Try

                ' Each match found in any drop-down is updated, so the same name under several
                ' menus stays in step.
                If menuItem IsNot Nothing Then
                    menuItem.Enabled = tsb.Enabled
                End If
            Next
        End If
    End Sub

    Private Sub HandleMenuItemClick(sender As Object, e As EventArgs)

        If sender IsNot Nothing Then

            Dim control = TryCast(sender, ToolStripItem)

            If control IsNot Nothing Then

                Dim name As String = control.Name

                ' Branches are tested in order and the first substring match wins. For example,
                ' "tsmClearTransactionParms" matches ClearTransactionParms before the later
                ' ClearSelection test, and "tsbClearSelection" reaches the ClearSelection branch.
                If name.Contains("GridOutput") Then
                    'Do nothing
                ElseIf name.Contains("StopSearching") Then
                    ' Pending UI messages are processed before and after the stop request, so the
                    ' form keeps responding during the search.
                    Application.DoEvents()
                    MasterfileBroker.StopSearching()
                    Application.DoEvents()
                ElseIf name.Contains("View") Then
                    Try
                        ' Errors here are reported to the user, including the case where the search
                        ' control has not been created yet.
                        CtrlTrackingSearch.PerformSearch()
                    Catch ex As Exception
                        ' Search errors are shown to the user. Reset and clear-parms failures
                        ' further down are swallowed, while delete errors are shown.
                        MessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                ElseIf name.Contains("ResetTrackingPanels") Then
                    Try
                        CtrlTrackingSearch.ResetTransactionPanels()
                    Catch ex As Exception
                    End Try
                ElseIf name.Contains("ClearTransactionParms") Then
                    Try
                        CtrlTrackingSearch.ClearCurrentlyActiveTransactionParms()
                    Catch ex As Exception
                    End Try
                ElseIf name.Contains("Delete") Then
                    Try
                        CtrlTrackingSearch.DeleteCurrentlyActiveTransactionPanel()
                    Catch ex As Exception
                        MessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                ElseIf name.Contains("ClearSelection") Then
                    ' Not wrapped in a Try, so any exception here passes out of the click handler.
                    CtrlTrackingSearch.ClearAll()
                ElseIf name.Contains("ExpandCollapse") Then
                    'Do nothing
                ElseIf name.Contains("PrintScreen") Then
                    TELTANORFormPrinter.PrintForm(Me, True, True)
                ElseIf name.Contains("Exit") Then
                    ' Closing raises FormClosing, which saves the control's settings.
                    Me.Close()
                ElseIf name.Contains("ShowStatus") Then
                    ' Opens the shared status display under the given caption.
                    TELTANORGlobal.ShowStatus("Client-Server Status")
                End If
            End If

        End If


    End Sub

    Private Sub frmStockTracking_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' Settings are saved before Dispose. If SaveSettings throws, for example when the
            ' control was never created, Dispose is skipped but the close still goes ahead because
            ' Cancel is never set.
            CtrlTrackingSearch.SaveSettings()

            Me.Dispose()
        Catch ex As Exception
        End Try
    End Sub
End Class
