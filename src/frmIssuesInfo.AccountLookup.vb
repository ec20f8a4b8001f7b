' Sets up the shared general-ledger account lookup with the session, two-digit district and year,
' and site, then starts it. Any exception or non-zero result from InitLookup clears the status and
' ends the handler. Only the HAC and IAC lookup buttons then show the lookup, each seeded with its
' account field's formatted text and followed by its own background worker, if that worker is
' idle.
Imports TELTANORSystem.TELTANORNetBase
Imports System.ComponentModel
Imports TELTANORSystem.BSE.Types
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.DatabaseHelper
Imports TELTANORSystem.BSE

Partial Public Class frmIssuesInfo
    Inherits frmMasterfileMaintenanceFormBase

    'mask text box to handle highlight issues in date in data grid view 
    Private WithEvents _maskedTB As System.Windows.Forms.MaskedTextBox
    'launches acct lu

#Region "Account Processing"

    ''' <summary>
    ''' Only btnHACLU or btnIACLU as sender leads to a lookup being shown; any other sender still
    ''' runs the setup and InitLookup.
    ''' </summary>
    Private Sub LaunchAccountLookup(sender As System.Object, e As EventArgs)
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        DisplayStatus("Loading account lookup")
        Application.DoEvents()
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.DontReturnAcct = False
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.SessionID = TELTANORSystem.TELTANORNetBase.TELTANORClass.SessionID
        ' "{0:00}" pads to two digits, so district 5 becomes "05"; DATAName joins both, e.g.
        ' district 5 and year 24 give "AccountEntryList0524".
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.UserDI = String.Format("{0:00}", CInt(CurrDist))
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.UserYR = String.Format("{0:00}", CInt(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear))
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.UserSite = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserSite
        TELTANORSystem.TELTANORNetBase.GLLookupWrapper.DATAName = "AccountEntryList" & String.Format("{0:00}", CInt(CurrDist)) & String.Format("{0:00}", CInt(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear))
        Dim lRetVal As Integer
        Try
            lRetVal = TELTANORSystem.TELTANORNetBase.GLLookupWrapper.InitLookup
        Catch ex As Exception
            ' An exception from InitLookup is shown to the user and the lookup is not started.
            MsgBox("Account lookup could not be started: " & ex.Message)
            DisplayStatus(Nothing)
            Exit Sub
        End Try

        If lRetVal = 12321 Then
            DisplayStatus("Account Lookup cancelled")
            DisplayStatus(Nothing)
            Exit Sub
        End If

        ' Any non-zero result other than 12321 is reported as the lookup already being open.
        If lRetVal <> 0 Then
            MsgBox("QSSGLAccountLookup is currently in use - Please close current QSSGLAccountLookup screen")
            DisplayStatus(Nothing)
            Exit Sub
        End If

        DisplayStatus(Nothing)

        ' TryCast gives Nothing for a non-button sender, which matches neither branch.
        Dim btnLuSender As System.Windows.Forms.Button = TryCast(sender, System.Windows.Forms.Button)
        If btnLuSender Is btnHACLU Then
            TELTANORSystem.TELTANORNetBase.GLLookupWrapper.ShowLookUp(acctHAC.FormattedText)
            ' Checking IsBusy keeps RunWorkerAsync from throwing while the worker is still running
            ' an earlier lookup.
            If Not bwAcctHAC.IsBusy Then
                bwAcctHAC.RunWorkerAsync()
            End If
        ElseIf btnLuSender Is btnIACLU Then
            TELTANORSystem.TELTANORNetBase.GLLookupWrapper.ShowLookUp(acctIAC.FormattedText)
            If Not bwAcctIAC.IsBusy Then
                bwAcctIAC.RunWorkerAsync()
            End If
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

#End Region


End Class
