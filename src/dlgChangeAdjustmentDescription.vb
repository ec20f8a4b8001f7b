' Shows a modal dialog that lets the user replace the description of one stock adjustment, which
' is stored as up to three lines, and sends the change to the server. The caller passes the record
' to LaunchChangeAdjustmentDescriptionDialog, which fills the labels and the old-description box
' before showing the form. OK, or Shift+Enter, runs validation and copies the adjustment's key and
' audit fields into a change request. It then splits the edit box into lines using Win32
' edit-control messages and calls the broker. NewDescription is set only after a successful save,
' so callers can read it once the dialog closes.
Option Explicit On

Imports System.Runtime.InteropServices
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem
Imports MasterfileBroker
Imports TELTANORSystem.Databases

Public Class dlgChangeAdjustmentDescription

    ''' <summary>
    ''' Ansi SendMessage with an integer wParam and a pointer lParam, used only to query the
    ''' description edit box line by line.
    ''' </summary>
    Private Declare Ansi Function SendMessageINT Lib "user32.dll" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal IParam As IntPtr) As Integer

    Const EM_GETLINECOUNT As Int32 = &HBA
    Const EM_GETLINE As Int32 = &HC4
    Const EM_LINELENGTH As Int32 = &HC1
    Const EM_LINEINDEX As Int32 = &HBB

    ''' <summary>
    ''' Closes with OK when ChangeDescription reports success; when validation fails or the save is
    ''' rejected, the dialog stays open so the user can retry or cancel.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            'ensure valid data before allowing changes
            'if body returns False then don't allow close of form
            If Not ChangeDescription() Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Entry point for callers: it stores the record, fills the controls and blocks in ShowDialog
    ''' until the form closes. A Nothing record returns without showing anything, and a sender that
    ''' is a Form becomes the dialog's owner.
    ''' </summary>
    Public Sub LaunchChangeAdjustmentDescriptionDialog( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs, _
    ByVal rec As MasterfileBroker.ADJUSTMENTRecord)

        Try
            If rec Is Nothing Then
                Exit Sub
            End If

            Me.CurrAdjustmentRecord = rec

            DisplayData(Me.CurrAdjustmentRecord)

            ' Display this form modally. 
            Dim parentForm As Form = TryCast(sender, Form)
            If parentForm IsNot Nothing Then
                Me.ShowDialog(parentForm)
            Else
                Me.ShowDialog()
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the stock as "SkNo - description", the quantity, the formatted date and the old
    ''' description. The new-description box and NewDescription are reset here, so reopening the
    ''' dialog starts from a clean state.
    ''' </summary>
    Private Sub DisplayData(ByVal rec As MasterfileBroker.ADJUSTMENTRecord)

        Try
            Dim tmpStr As String
            tmpStr = rec.SkNo & " - " & rec.StockDescription
            Dim currADJ As STRSYS.ADJUSTMENT
            currADJ = CType(rec.Value, STRSYS.ADJUSTMENT)

            Me.lblStock.Text = tmpStr
            Me.lblAdjQty.Text = currADJ.AdjQty.ToString
            Me.lblAdjDate.Text = GetDateInStandardTELTANORFomat(currADJ.DateStamp)

            tmpStr = String.Empty
            ' Example: stored lines "A", " ", "C" give "A", a line break, then "C". Blank slots
            ' are skipped, and no break follows the third slot.
            For ctr As Integer = 0 To 2
                If Not String.IsNullOrEmpty(Trim(currADJ.AdjDescription(ctr))) Then
                    tmpStr &= Trim(currADJ.AdjDescription(ctr))
                    If ctr < 2 Then
                        tmpStr &= vbNewLine
                    End If
                End If
            Next

            Me.txtOldDesc.Text = tmpStr

            Me.txtAdjDescription.Clear()

            Me.NewDescription = Nothing

        Catch ex As Exception

        End Try
    End Sub

    Private _currAdjustmentRecord As MasterfileBroker.ADJUSTMENTRecord
    Public Property CurrAdjustmentRecord() As MasterfileBroker.ADJUSTMENTRecord
        Get
            Return _currAdjustmentRecord
        End Get
        Set(ByVal value As MasterfileBroker.ADJUSTMENTRecord)
            _currAdjustmentRecord = value
        End Set
    End Property

    ''' <summary>
    ''' Puts the cursor in the new-description box once the form appears, so the user can type
    ''' straight away.
    ''' </summary>
    Private Sub dlgChangeAdjustmentDescription_Shown( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles Me.Shown

        Try
            Me.txtAdjDescription.Focus()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Returns True only after the server confirms the change. Validation runs first. The request
    ''' then carries the district, warehouse, year and stock number, plus the quantity, value,
    ''' dates, operator, offset warehouse, source and transfer flag copied from the current
    ''' adjustment.
    ''' </summary>
    Private Function ChangeDescription() As Boolean
        Try
            If ValidateData() = False Then
                Return False
            End If

            Dim currADJ As STRSYS.ADJUSTMENT
            currADJ = CType(Me.CurrAdjustmentRecord.Value, STRSYS.ADJUSTMENT)

            Dim parms As New ADJUSTMENTChangeDescriptionRequestParms( _
            __GlobalDistrict.DistNo, _
            Me.CurrAdjustmentRecord.WhNo, _
            Me.CurrAdjustmentRecord.YrNo, _
            Me.CurrAdjustmentRecord.SkNo)
            parms.AdjustedQty = currADJ.AdjQty
            parms.AdjustedValue = currADJ.AdjValue
            parms.AdjustmentDate = currADJ.DateStamp
            parms.AuditDate = currADJ.DateAdded
            parms.AuditID = currADJ.OprIdAdd
            parms.AuditTime = currADJ.TimeStamp
            parms.OffsetWH = currADJ.OffsetWh
            parms.Source = currADJ.Source
            parms.TransferToNewFlag = currADJ.TfrToNew

            ' The old three-slot description travels with the new one, which
            ' UpdateAdjustmentDescription fills from the edit box just before sending.
            parms.OldDescription = currADJ.AdjDescription

            UpdateAdjustmentDescription(parms)

            Dim checkResult As MasterfileBroker.MasterfileAddChangeDeleteResult
            checkResult = MasterfileBroker.ChangeAdjustmentDescription(_MySocketProxy, parms)

            ' A Nothing result and a result with IsSuccessful False both show an error and return
            ' False; a blank server message becomes "Unspecified error".
            If checkResult Is Nothing Then
                MsgBox("There was an error saving the Adjustment description", MsgBoxStyle.Critical, "Error")
                Return False

            ElseIf checkResult.IsSuccessful = True Then
                'success
                MsgBox("Successfully changed the Adjustment description", MsgBoxStyle.Information, "Saved")

                ' NewDescription is exposed only here, so a caller sees Nothing unless the save
                ' went through.
                Me.NewDescription = parms.NewDescription
                Return True
            Else
                'unsuccessful!
                Dim strServerMsg As String = Trim(checkResult.ServerMessage)

                If String.IsNullOrEmpty(strServerMsg) Then
                    strServerMsg = "Unspecified error"
                End If

                strServerMsg = "The following error occurred while saving the Adjustment description: " & vbNewLine & strServerMsg
                MsgBox(strServerMsg, MsgBoxStyle.Critical, "Error")

                Return False
            End If


        Catch ex As Exception
            MsgBox("There was an error saving the Adjustment description" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns False to block the save. When the security setting requires a description,
    ''' whitespace-only text is rejected outright; otherwise such text needs the user to answer Yes.
    ''' An exception here falls through to True.
    ''' </summary>
    Private Function ValidateData() As Boolean

        Try
            If UserSecurityManager.USERSEC_SAUPDT.RequireDescriptionForNewAdjustment = True _
            AndAlso String.IsNullOrEmpty(Trim(Me.txtAdjDescription.Text)) = True Then
                'when enabled and description is blank - validation failed
                MsgBox("Please enter the adjustment description", MsgBoxStyle.Exclamation, "Adjustment Desc required")
                Me.txtAdjDescription.Focus()
                Return False

            ElseIf String.IsNullOrEmpty(Trim(Me.txtAdjDescription.Text)) = True Then
                'ensure that transaction should with blank description
                Select Case MsgBox("Are you sure you want to use a blank description for this record?", _
                MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Blank description")
                    Case MsgBoxResult.Yes 'do nothing
                    Case Else
                        Return False
                End Select

            End If

        Catch ex As Exception

        End Try

        Return True

    End Function
    Private Sub txtNo_TextChanged( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles txtAdjDescription.TextChanged

        Try


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Always replaces NewDescription with a fresh three-slot array. Text that is empty after
    ''' trailing spaces are removed leaves all three slots Nothing. Otherwise lines fill the slots
    ''' in order and any beyond the third are dropped, so five lines keep only the first three.
    ''' </summary>
    Private Sub UpdateAdjustmentDescription(ByVal parms As MasterfileBroker.ADJUSTMENTChangeDescriptionRequestParms)

        Dim str() As String
        parms.NewDescription = New String(2) {}

        If Not String.IsNullOrEmpty(RTrim(Me.txtAdjDescription.Text)) Then
            str = SplitMultilineText()
            Dim ctr As Integer = 0
            If Not str Is Nothing Then
                For Each line As String In str
                    If ctr > 2 Then
                        Exit For
                    Else
                        parms.NewDescription(ctr) = line
                        ctr += 1
                    End If
                Next
            End If

        End If

    End Sub
    ''' <summary>
    ''' Returns the lines as the edit control counts them, one array entry per line reported by
    ''' EM_GETLINECOUNT.
    ''' </summary>
    Private Function SplitMultilineText() As String()
        Dim Lines As Int32 = _
        SendMessageINT(Me.txtAdjDescription.Handle, EM_GETLINECOUNT, 0, IntPtr.Zero)
        ' Where the edit control does not answer its messages (Mono), the box's own lines stand in.
        If Lines = 0 Then Return Me.txtAdjDescription.Lines
        Dim L As Int32 = 0, S As Int32 = 0, N As Int32 = 0
        Dim buf As String = "", ptr As IntPtr
        Dim strArray(Lines - 1) As String

        For L = 0 To Lines - 1
            ' EM_LINEINDEX gives the character offset where line L starts; EM_LINELENGTH takes
            ' that offset, not the line number, and returns the line's length N.
            S = SendMessageINT(Me.txtAdjDescription.Handle, EM_LINEINDEX, L, IntPtr.Zero)
            N = SendMessageINT(Me.txtAdjDescription.Handle, EM_LINELENGTH, S, IntPtr.Zero)
            ' EM_GETLINE reads the buffer's first word as the maximum number of characters to
            ' copy, so N is written there low byte first. For example, N = 300 stores 44, then 1;
            ' the two extra characters keep room for that word on an empty line.
            buf = New String("0"c, N + 2)
            Mid$(buf, 1, 1) = Chr(N And 255)
            Mid$(buf, 2, 1) = Chr(N \ 256)
            ptr = Marshal.StringToHGlobalAnsi(buf)
            SendMessageINT(Me.txtAdjDescription.Handle, EM_GETLINE, L, ptr)
            buf = Marshal.PtrToStringAnsi(ptr)
            ' EM_GETLINE copies without adding a terminator, so the string read back can still
            ' hold leftover "0" filler; cutting it to N keeps only the line.
            buf = buf.Substring(0, N)
            strArray(L) = buf
            ' Each pass allocates its own unmanaged buffer and frees it before the next line.
            Marshal.FreeHGlobal(ptr)
            ptr = IntPtr.Zero
        Next

        Return strArray

    End Function

    ''' <summary>
    ''' Holds the saved three-slot description after a successful OK, and Nothing after DisplayData,
    ''' a failed save or a cancel; only this class can set it.
    ''' </summary>
    Public Property NewDescription() As String()
        Get
            Return Me._newDescription
        End Get
        Private Set(ByVal value As String())
            Me._newDescription = value
        End Set
    End Property
    Private _newDescription() As String = Nothing
    ''' <summary>
    ''' Shift+Enter runs the same path as the OK button; a plain Enter is not handled here.
    ''' </summary>
    Private Sub dlgChangeAdjustmentDescription_KeyDown( _
    ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown
        Try
            If e.Shift = True Then
                'RETURN
                If e.KeyCode = Keys.Enter _
                OrElse e.KeyCode = Keys.Return Then
                    OK_Button_Click(sender, EventArgs.Empty)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
