' Lets the user add, change and delete the record that lets a site draw on a warehouse in a fiscal
' year, holding three account object ranges, a GL mode and three level flags. The constructors run
' the base setup, then the designer, then PeformStartupChores, which fills the GL mode list.
' SetFormMode decides which key boxes can be typed and, in add mode, puts an empty record on the
' form. DisplayData copies the current record into the controls and GetData copies the controls
' into the cloned record. SaveData and DeleteData send that clone to MasterfileBroker and pass the
' result to TakePostAddChangeDeleteAction. The range boxes are found by name, so their names must
' keep the "_1" to "_3" suffixes.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.TELTANORNetBase
'  Source file name: frmWarehouseSiteInfo.vb
'  Namespace:		  TalveVo
'  Class:			      frmWarehouseSiteInfo
'  Purpose:          Enables the user to add, change and delete the record that lets a site
'                    draw on a warehouse in a fiscal year, with the account object ranges the
'                    site's issues may be charged to.


Public Class frmWarehouseSiteInfo
#Region "Form Initialization Code"

    ''' <summary>
    ''' The number of account object ranges a warehouse-site record holds.
    ''' </summary>
    Private Const NO_OF_RANGES As Integer = 3

    ''' <summary>
    ''' PeformStartupChores fills cmbGLMode, so it has to run after InitializeComponent has created
    ''' the controls.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, _
                    ByVal mfr As MasterfileRecordBase, _
                    ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.New(callingForm, mfr, mode)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub
    Public Sub New(ByVal callingForm As Form, _
                    ByVal mfr As MasterfileRecordBase)
        ' With no mode given, the form opens for inspection.
        Me.New(callingForm, mfr, DATA_FORM_MODE.DATA_INSPECT)
    End Sub
    ''' <summary>
    ''' With no calling form the form opens for inspection, with Nothing passed on as the caller.
    ''' </summary>
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, DATA_FORM_MODE.DATA_INSPECT)
    End Sub
    ''' <summary>
    ''' The tags "E" and "X" are what GetData stores in GlMode and what DisplayData matches through
    ''' SelectItemByTag.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()
        ' The choice is made when a record is shown (DisplayData), so filling marks nothing changed.
        With Me.cmbGLMode
            .Clear()
            .AddItem("E - Encumber issues first", "E")
            .AddItem("X - Expend immediately", "X")
        End With
    End Sub

#End Region

#Region "Form framework Code"
    ''' <summary>
    ''' Adds nothing to the base clearing.
    ''' </summary>
    Public Overrides Sub ClearForm()
        MyBase.ClearForm()
    End Sub

    Public Overrides Sub DisplayData()
        MyBase.DisplayData()

        Dim a_rec As WHOUSE_SITE

        ' With no current record the controls are left as they are. A value that is not a
        ' WHOUSE_SITE also leaves them unchanged, because the catch exits.
        If Not CurrMasterfileRecord Is Nothing Then
            Try
                a_rec = CType(CurrMasterfileRecord.Value, WHOUSE_SITE)
            Catch ex As Exception
                Exit Sub
            End Try

            ' A record with both warehouse and site blank counts as new. The empty record that
            ' SetFormMode creates in add mode is such a record, so it gets the default warehouse
            ' and FY.
            Dim isNew As Boolean = String.IsNullOrEmpty(Trim(a_rec.WhNo)) AndAlso String.IsNullOrEmpty(Trim(a_rec.SiNo))
            If isNew Then
                ' A new record starts on the warehouse and FY the user works in.
                txtWH.Text = __GlobalWarehouse.Key
                txtFY.Text = DefaultFY()
                txtSiteNo.Clear()
            Else
                txtWH.Text = Trim(a_rec.WhNo)
                ' Only the last two characters of the trimmed year are shown, matching the
                ' two-character FY from DefaultFY.
                txtFY.Text = Strings.Right(Trim(a_rec.YrNo), 2)
                txtSiteNo.Text = Trim(a_rec.SiNo)
            End If
            ' The boxes are numbered 1 to 3 and the arrays 0 to 2. If an array is missing or
            ' shorter, the catch leaves the affected box blank. For a new record every box is
            ' blank.
            For i As Integer = 1 To NO_OF_RANGES
                Dim frText As String = Nothing
                Dim toText As String = Nothing
                If Not isNew Then
                    Try
                        frText = Trim(a_rec.FrObject(i - 1))
                        toText = Trim(a_rec.ToObject(i - 1))
                    Catch ex As Exception
                    End Try
                End If
                FromObjectBox(i).Text = frText
                ToObjectBox(i).Text = toText
            Next
            ' A blank GL mode shows the first choice.
            SelectItemByTag(cmbGLMode, Trim(a_rec.GlMode))
            chkLevel_1.Checked = HPYesNoToBoolean(a_rec.Level1Flag, False)
            chkLevel_2.Checked = HPYesNoToBoolean(a_rec.Level2Flag, False)
            chkLevel_3.Checked = HPYesNoToBoolean(a_rec.Level3Flag, False)

            ' The names are looked up again so the labels match the keys just shown.
            ShowWarehouseName()
            ShowSiteName()
            ShowAuditInfo(a_rec.OprIdAdd, a_rec.OprIdChg, a_rec.DateAdded, a_rec.DateChged, a_rec.TimeStamp)

            ' TrackDataChange is set only after all the controls are filled. Edits made afterwards
            ' in add or change mode then mark the form dirty through AnyField_TextChanged. In
            ' inspect mode they never do.
            TrackDataChange = (Mode <> DATA_FORM_MODE.DATA_INSPECT)
        End If

    End Sub

    ''' <summary>
    ''' The base mode handling runs first. In add mode the current record is replaced by a fresh
    ''' WHOUSE_SITERecord and shown, so the form starts on the default warehouse and FY. Any
    ''' exception here is swallowed.
    ''' </summary>
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)
        Try
            ' The key fields can only be typed when a record is added.
            Dim addMode As Boolean = (theMode = DATA_FORM_MODE.DATA_ADD)
            txtWH.Editable = addMode
            txtFY.Editable = addMode
            txtSiteNo.Editable = addMode
            If addMode Then
                CurrMasterfileRecord = New MasterfileBroker.WHOUSE_SITERecord
                DisplayData()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' In add mode focus goes to the site number, because warehouse and FY are already defaulted.
    ''' In change mode, where the keys cannot be typed, it goes to the first range. In other modes
    ''' focus is left alone.
    ''' </summary>
    Protected Overrides Sub BringFocusToControlAccordingToMode()
        Try
            If Mode = DATA_FORM_MODE.DATA_ADD Then
                txtSiteNo.Focus()
            ElseIf Mode = DATA_FORM_MODE.DATA_CHANGE Then
                txtFrObject_1.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: warehouse, FY, site, then the ranges. The first failure
    ''' shows a message, focuses the box and returns False. The numeric checks run first, so text
    ''' not yet left through Validated is handled the same way as text that was.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        VirtualReportForm.ValidateNumericValues(txtWH, New System.EventArgs)
        VirtualReportForm.ValidateNumericValues(txtFY, New System.EventArgs)
        VirtualReportForm.ValidateNumericValues(txtSiteNo, New System.EventArgs)

        Dim strTemp As String = Trim(txtWH.Text)
        If String.IsNullOrEmpty(strTemp) Then
            DisplayStatus("Please enter the warehouse number")
            txtWH.Focus()
            Return False
        End If
        ' ShowWarehouseName also refreshes the name label. Existence is checked before access.
        If ShowWarehouseName() Is Nothing Then
            DisplayStatus("This warehouse is not defined.")
            txtWH.Focus()
            Return False
        End If
        If Not GlobalServerCalls.IsWarehouseAccessible(strTemp) Then
            DisplayStatus("You do not have access to WH: " & strTemp)
            txtWH.Focus()
            Return False
        End If

        strTemp = Trim(txtFY.Text)
        If String.IsNullOrEmpty(strTemp) Then
            DisplayStatus("Please enter the FY")
            txtFY.Focus()
            Return False
        End If
        ' The FY is checked for access only; no record lookup is made for it.
        If Not GlobalServerCalls.IsFYAccessible(strTemp) Then
            DisplayStatus("You do not have access to FY: " & strTemp)
            txtFY.Focus()
            Return False
        End If

        strTemp = Trim(txtSiteNo.Text)
        If String.IsNullOrEmpty(strTemp) Then
            DisplayStatus("Please enter the site number")
            txtSiteNo.Focus()
            Return False
        End If
        If ShowSiteName() Is Nothing Then
            DisplayStatus("This site is not defined.")
            txtSiteNo.Focus()
            Return False
        End If
        If Not GlobalServerCalls.IsSiteAccessible(strTemp) Then
            DisplayStatus("You do not have access to Site: " & strTemp)
            txtSiteNo.Focus()
            Return False
        End If

        ' A range needs its lower bound; a blank upper bound means the single object. The lower
        ' bound may not be above the upper one.
        For i As Integer = 1 To NO_OF_RANGES
            Dim frText As String = Trim(FromObjectBox(i).Text)
            Dim toText As String = Trim(ToObjectBox(i).Text)
            ' An upper bound without a lower one fails. For example, from blank and to "5200" is
            ' rejected, while from "5100" and to blank passes as a single object.
            If String.IsNullOrEmpty(frText) AndAlso Not String.IsNullOrEmpty(toText) Then
                DisplayStatus("Please enter the lower object of range " & i.ToString)
                FromObjectBox(i).Focus()
                Return False
            End If
            ' A blank upper bound skips this test. "900" to "1000" passes because both are numeric
            ' and are compared as numbers.
            If Not String.IsNullOrEmpty(toText) AndAlso CompareObjects(frText, toText) > 0 Then
                DisplayStatus("The lower object of range " & i.ToString & " is above its upper object")
                FromObjectBox(i).Focus()
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Validation must pass before GetData writes into the cloned record. The clone, not the
    ''' current record, is sent. The form in add mode commits an Add, and in any other mode a
    ''' Change.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then
            Return False
        End If

        GetData()

        Dim commitOperation As MasterfileBroker.MasterfileCommitOperation
        commitOperation = IIf(Mode = DATA_FORM_MODE.DATA_ADD, MasterfileBroker.MasterfileCommitOperation.Add, MasterfileBroker.MasterfileCommitOperation.Change)
        Dim addChangeDeleteParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(Me.CurrClonedMasterfileRecord)
        Dim addChangeDeleteRetVal As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, addChangeDeleteParms, New MasterfileBroker.WHOUSE_SITERecord, commitOperation)
        Return TakePostAddChangeDeleteAction(Me, commitOperation, addChangeDeleteRetVal)
    End Function

    ''' <summary>
    ''' The base DeleteData decides whether to go on. After that, the cloned record is sent with a
    ''' Delete operation.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean
        If Not MyBase.DeleteData() Then
            Return False
        End If

        Dim commitOperation As MasterfileBroker.MasterfileCommitOperation = MasterfileBroker.MasterfileCommitOperation.Delete
        Dim addChangeDeleteParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(Me.CurrClonedMasterfileRecord)
        Dim addChangeDeleteRetVal As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, addChangeDeleteParms, New MasterfileBroker.WHOUSE_SITERecord, commitOperation)
        Return TakePostAddChangeDeleteAction(Me, commitOperation, addChangeDeleteRetVal)
    End Function

    ''' <summary>
    ''' Writes the controls into the cloned record. The key fields are written only in add mode; in
    ''' other modes they cannot be typed and keep their stored values.
    ''' </summary>
    Public Overrides Sub GetData()

        If CurrClonedMasterfileRecord IsNot Nothing Then
            Dim RdStateRec As WHOUSE_SITE = CType(CurrClonedMasterfileRecord.Value, WHOUSE_SITE)
            With RdStateRec
                If Mode = DATA_FORM_MODE.DATA_ADD Then
                    ' The district comes from the user, not from a box on the form.
                    .DiNo = TELTANORClass.UserDiNo
                    .WhNo = Trim(txtWH.Text)
                    .YrNo = Trim(txtFY.Text)
                    .SiNo = Trim(txtSiteNo.Text)
                End If
                ' The ranges are written into arrays of their own, so the record shown keeps its
                ' ranges until the save succeeds.
                .FrObject = If(.FrObject Is Nothing, New String(NO_OF_RANGES - 1) {}, CType(.FrObject.Clone, String()))
                .ToObject = If(.ToObject Is Nothing, New String(NO_OF_RANGES - 1) {}, CType(.ToObject.Clone, String()))
                ' Empty boxes are stored as empty strings, because Trim returns "" for Nothing.
                For i As Integer = 1 To NO_OF_RANGES
                    .FrObject(i - 1) = Trim(FromObjectBox(i).Text)
                    .ToObject(i - 1) = Trim(ToObjectBox(i).Text)
                Next
                ' The GL mode is the tag of the selected item, "E" or "X".
                .GlMode = CStr(GetSelectedListItemTag(cmbGLMode))
                ' Each level check box is stored as "Y" or "N".
                .Level1Flag = CStr(IIf(chkLevel_1.Checked, "Y", "N"))
                .Level2Flag = CStr(IIf(chkLevel_2.Checked, "Y", "N"))
                .Level3Flag = CStr(IIf(chkLevel_3.Checked, "Y", "N"))
            End With
            ' The edited copy is assigned back so the change reaches the cloned record.
            CurrClonedMasterfileRecord.Value = RdStateRec
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Returns Nothing when the current record is some other record type.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.WHOUSE_SITERecord
        Get
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.WHOUSE_SITERecord)
        End Get
    End Property

#Region "Helpers"

    ''' <summary>
    ''' Range boxes are found by the name "txtFrObject_" plus the index, so the index must be 1 to
    ''' 3.
    ''' </summary>
    Private Function FromObjectBox(ByVal idx As Integer) As TELTANORSystem.GUI.Controls.TELTANORTextBox
        Return CType(pnlSearchParms.Controls("txtFrObject_" & idx.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
    End Function

    Private Function ToObjectBox(ByVal idx As Integer) As TELTANORSystem.GUI.Controls.TELTANORTextBox
        Return CType(pnlSearchParms.Controls("txtToObject_" & idx.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
    End Function

    ''' <summary>
    ''' Object codes are compared as numbers when both are numeric, as text otherwise.
    ''' </summary>
    Private Shared Function CompareObjects(ByVal a As String, ByVal b As String) As Integer
        ' If both codes parse as Long, they are compared as numbers: "0450" and "450" are then
        ' equal. Otherwise they are compared as ordinal text ignoring case: "A10" comes before
        ' "a2" because "1" sorts before "2".
        Dim na As Long, nb As Long
        If Long.TryParse(a, na) AndAlso Long.TryParse(b, nb) Then Return na.CompareTo(nb)
        Return String.Compare(a, b, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Takes the last two characters of the working FY. If reading that value throws, the user's
    ''' year is used instead.
    ''' </summary>
    Private Function DefaultFY() As String
        Try
            Return Strings.Right(__GlobalFY.FY, 2)
        Catch ex As Exception
            Return Strings.Right(TELTANORClass.UserYear, 2)
        End Try
    End Function

    ''' <summary>
    ''' Looks the warehouse up and shows its name. Returns the record, or Nothing when the
    ''' warehouse is not on file.
    ''' </summary>
    Private Function ShowWarehouseName() As MasterfileBroker.WAREHOUSERecord
        ' The lookup is keyed on the user's district and the trimmed warehouse number. A blank
        ' number skips the lookup and empties the label instead of showing the not-defined text.
        Dim whRec As MasterfileBroker.WAREHOUSERecord = Nothing
        Dim whNo As String = Trim(txtWH.Text)
        If Not String.IsNullOrEmpty(whNo) Then
            whRec = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(TELTANORClass.UserDiNo, whNo))
        End If
        If whRec IsNot Nothing Then
            lblWHName.ForeColor = Color.Blue
            lblWHName.Text = Trim(CType(whRec.Value, WAREHOUSE).NameAbbr)
        Else
            lblWHName.ForeColor = Color.Maroon
            lblWHName.Text = If(String.IsNullOrEmpty(whNo), Nothing, "<WH NOT DEFINED>")
        End If
        Return whRec
    End Function

    ''' <summary>
    ''' Looks the site up and shows its name. Returns the record, or Nothing when the site is not
    ''' on file.
    ''' </summary>
    Private Function ShowSiteName() As MasterfileBroker.SITERecord
        ' Works the same way as ShowWarehouseName, keyed on the district and the trimmed site
        ' number.
        Dim siteRec As MasterfileBroker.SITERecord = Nothing
        Dim siteNo As String = Trim(txtSiteNo.Text)
        If Not String.IsNullOrEmpty(siteNo) Then
            siteRec = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.SITEGetParms(TELTANORClass.UserDiNo, siteNo))
        End If
        If siteRec IsNot Nothing Then
            lblSiteName.ForeColor = Color.Blue
            lblSiteName.Text = Trim(CType(siteRec.Value, SITE).Name)
        Else
            lblSiteName.ForeColor = Color.Maroon
            lblSiteName.Text = If(String.IsNullOrEmpty(siteNo), Nothing, "<SITE NOT DEFINED>")
        End If
        Return siteRec
    End Function

    ''' <summary>
    ''' Fills the audit panel the same way the other maintenance screens do: in add mode the
    ''' current user is shown as the one adding.
    ''' </summary>
    Private Sub ShowAuditInfo(ByVal oprIdAdd As String, ByVal oprIdChg As String, ByVal dateAdded As Date, ByVal dateChged As Date, ByVal timeStamp As Integer)
        Dim addId As String = Trim(oprIdAdd)
        Dim chgId As String = Trim(oprIdChg)
        ' A time stamp of zero shows the placeholder time; otherwise it is formatted as hours,
        ' minutes and seconds.
        Dim timeStr As String = If(timeStamp = 0, STR_NULL_TIME, HPTimetoStrMulti(timeStamp, "HH:mm:ss"))
        ' In add mode the stored dates are ignored and both lines show the adding user with
        ' unknown dates.
        If Mode = DATA_FORM_MODE.DATA_ADD Then
            If String.IsNullOrEmpty(addId) Then addId = Trim(TELTANORClass.UserName)
            lblAddedBy.Text = "Added by: " & addId & " on: ??/??/????"
            lblLastChangedBy.Text = "Changed by: " & addId & " on: ??/??/????"
            Return
        End If
        ' Blank operator IDs and zero dates show placeholders instead of empty text.
        If String.IsNullOrEmpty(addId) Then addId = STR_NULL_ID
        If String.IsNullOrEmpty(chgId) Then chgId = STR_NULL_ID
        Dim addStr As String = IIf(isZeroDate(dateAdded), STR_NULL_DATE, GetDateInStandardTELTANORFomat(dateAdded))
        Dim chgStr As String = IIf(isZeroDate(dateChged), STR_NULL_DATE, GetDateInStandardTELTANORFomat(dateChged))
        ' One time stamp: on the added line for a record never changed, else on the changed line.
        If isZeroDate(dateChged) Then
            lblAddedBy.Text = "Added by: " & addId & " on: " & addStr & " at: " & timeStr
            lblLastChangedBy.Text = "Changed by: " & chgId & " on: " & chgStr
        Else
            lblAddedBy.Text = "Added by: " & addId & " on: " & addStr
            lblLastChangedBy.Text = "Changed by: " & chgId & " on: " & chgStr & " at: " & timeStr
        End If
    End Sub

#End Region

#Region " Form Controls' event handlers"

    ''' <summary>
    ''' The name label is refreshed as soon as the box is left, not only at save time.
    ''' </summary>
    Private Sub txtWH_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWH.Validated
        VirtualReportForm.ValidateNumericValues(txtWH, e)
        ShowWarehouseName()
    End Sub

    Private Sub txtSiteNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSiteNo.Validated
        VirtualReportForm.ValidateNumericValues(txtSiteNo, e)
        ShowSiteName()
    End Sub

    ''' <summary>
    ''' FY has no name label, so only the numeric check runs.
    ''' </summary>
    Private Sub txtFY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated
        VirtualReportForm.ValidateNumericValues(txtFY, e)
    End Sub

    Private Sub AnyField_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWH.TextChanged, txtFY.TextChanged, txtSiteNo.TextChanged, _
        txtFrObject_1.TextChanged, txtFrObject_2.TextChanged, txtFrObject_3.TextChanged, _
        txtToObject_1.TextChanged, txtToObject_2.TextChanged, txtToObject_3.TextChanged, _
        cmbGLMode.SelectedIndexChanged, chkLevel_1.CheckedChanged, chkLevel_2.CheckedChanged, chkLevel_3.CheckedChanged
        ' Inspect mode never marks the form dirty. Other modes follow TrackDataChange, which
        ' DisplayData sets once the controls are filled.
        IsDirty = If(Mode = DATA_FORM_MODE.DATA_INSPECT, False, TrackDataChange)
    End Sub

#End Region

End Class
