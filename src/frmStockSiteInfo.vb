Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.TELTANORNetBase
'  Source file name: frmStockSiteInfo.vb
'  Namespace:		  TalveVo
'  Class:			      frmStockSiteInfo
'  Purpose:          Enables the user to add and delete the record that lets a site be issued
'                    a stock item of a warehouse in a fiscal year.


Public Class frmStockSiteInfo
#Region "Form Initialization Code"

    ''' <summary>
    ''' Main constructor, to which the other two chain. The base class receives the calling form,
    ''' record and mode before the designer controls exist. Startup chores run only after
    ''' InitializeComponent, so any control they touch has already been created.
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
    ''' Used when there is no calling form; the form opens in inspect mode.
    ''' </summary>
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, DATA_FORM_MODE.DATA_INSPECT)
    End Sub
    ''' <summary>
    ''' Runs only the base class startup work; this form adds no setup of its own.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()
    End Sub

#End Region

#Region "Form framework Code"
    Public Overrides Sub ClearForm()
        MyBase.ClearForm()
    End Sub

    ''' <summary>
    ''' Copies the current record into the four key boxes, then refreshes the three lookup labels
    ''' and the audit panel. If the record's Value cannot be cast to STOCK_SITE, the method returns
    ''' with the boxes unchanged and TrackDataChange left as it was.
    ''' </summary>
    Public Overrides Sub DisplayData()
        MyBase.DisplayData()

        Dim a_rec As STOCK_SITE

        If Not CurrMasterfileRecord Is Nothing Then
            Try
                a_rec = CType(CurrMasterfileRecord.Value, STOCK_SITE)
            Catch ex As Exception
                Exit Sub
            End Try

            ' A record counts as new only when both WhNo and SkStock are blank. A record with a
            ' warehouse but no stock number is shown as stored rather than given defaults.
            Dim isNew As Boolean = String.IsNullOrEmpty(Trim(a_rec.WhNo)) AndAlso String.IsNullOrEmpty(Trim(a_rec.SkStock))
            If isNew Then
                ' A new record starts on the warehouse and FY the user works in.
                txtWH.Text = __GlobalWarehouse.Key
                txtFY.Text = DefaultFY()
                txtStockNo.Clear()
                txtSiteNo.Clear()
            Else
                txtWH.Text = Trim(a_rec.WhNo)
                ' Only the last two characters of the trimmed YrNo are shown, the same width
                ' DefaultFY supplies for new records. A one-character value is shown whole.
                txtFY.Text = Strings.Right(Trim(a_rec.YrNo), 2)
                txtStockNo.Text = Trim(a_rec.SkStock)
                txtSiteNo.Text = Trim(a_rec.No)
            End If

            ' These lookups must follow the filling of the boxes, because each helper reads the
            ' text boxes and not the record.
            ShowWarehouseName()
            ShowStockDescription()
            ShowSiteName()
            ShowAuditInfo(a_rec.OprIdAdd, a_rec.OprIdChg, a_rec.DateAdded, a_rec.DateChged, a_rec.TimeStamp)

            ' This is set only after the text boxes have been filled above, so the edits that
            ' count are the ones made after display.
            TrackDataChange = (Mode <> DATA_FORM_MODE.DATA_INSPECT)
        End If

    End Sub

    ''' <summary>
    ''' Makes the four key boxes editable only in add mode. Entering add mode also replaces the
    ''' current record with a new STOCK_SITERecord and redisplays it, which puts the default
    ''' warehouse and FY in place. Exceptions are swallowed, so a failure part way leaves whatever
    ''' editable states were already set.
    ''' </summary>
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)
        Try
            ' The key fields can only be typed when a record is added.
            Dim addMode As Boolean = (theMode = DATA_FORM_MODE.DATA_ADD)
            txtWH.Editable = addMode
            txtFY.Editable = addMode
            txtStockNo.Editable = addMode
            txtSiteNo.Editable = addMode
            If addMode Then
                CurrMasterfileRecord = New MasterfileBroker.STOCK_SITERecord
                DisplayData()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only add mode moves focus. It goes to the stock number because DisplayData has already
    ''' filled in the warehouse and FY.
    ''' </summary>
    Protected Overrides Sub BringFocusToControlAccordingToMode()
        Try
            If Mode = DATA_FORM_MODE.DATA_ADD Then
                txtStockNo.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks the fields in screen order: warehouse, FY, stock, site. It stops at the first
    ''' failure, shows a status message, focuses that box and returns False. The numeric routine the
    ''' Validated handlers use is applied to every box first, so a value typed into a box not yet
    ''' left is treated as if the box had been left.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        VirtualReportForm.ValidateNumericValues(txtWH, New System.EventArgs)
        VirtualReportForm.ValidateNumericValues(txtFY, New System.EventArgs)
        VirtualReportForm.ValidateNumericValues(txtStockNo, New System.EventArgs)
        VirtualReportForm.ValidateNumericValues(txtSiteNo, New System.EventArgs)

        Dim strTemp As String = Trim(txtWH.Text)
        If String.IsNullOrEmpty(strTemp) Then
            DisplayStatus("Please enter the warehouse number")
            txtWH.Focus()
            Return False
        End If
        ' The lookup also refreshes the warehouse label. A warehouse is checked for existence
        ' before the user's access to it is checked.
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
        ' The FY gets no lookup of its own. It is checked for existence only through the stock
        ' lookup below, which is keyed by it.
        If Not GlobalServerCalls.IsFYAccessible(strTemp) Then
            DisplayStatus("You do not have access to FY: " & strTemp)
            txtFY.Focus()
            Return False
        End If

        strTemp = Trim(txtStockNo.Text)
        If String.IsNullOrEmpty(strTemp) Then
            DisplayStatus("Please enter the stock number")
            txtStockNo.Focus()
            Return False
        End If
        ' The warehouse and FY used here have already passed their checks, so a Nothing result
        ' means the item is missing from that warehouse and FY combination.
        Dim stockRec As MasterfileBroker.STOCKRecord = ShowStockDescription()
        If stockRec Is Nothing Then
            DisplayStatus("This stock item is not defined in this warehouse and FY.")
            txtStockNo.Focus()
            Return False
        End If
        ' A stock item that is found but flagged as deactivated is still rejected.
        If stockRec.Deactivated Then
            DisplayStatus("Stock item deactivated")
            txtStockNo.Focus()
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

        Return True
    End Function

    ''' <summary>
    ''' Sends the cloned record as an Add in add mode and as a Change in any other mode.
    ''' TakePostAddChangeDeleteAction judges the server result. When it returns False, SaveData
    ''' returns False and no announcement is made.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        ' Validation comes before GetData so rejected text is never copied into the cloned record.
        If Not ValidateData() Then
            Return False
        End If

        GetData()

        Dim commitOperation As MasterfileBroker.MasterfileCommitOperation
        commitOperation = IIf(Mode = DATA_FORM_MODE.DATA_ADD, MasterfileBroker.MasterfileCommitOperation.Add, MasterfileBroker.MasterfileCommitOperation.Change)
        Dim addChangeDeleteParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(Me.CurrClonedMasterfileRecord)
        Dim addChangeDeleteRetVal As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, addChangeDeleteParms, New MasterfileBroker.STOCK_SITERecord, commitOperation)
        If Not TakePostAddChangeDeleteAction(Me, commitOperation, addChangeDeleteRetVal) Then Return False
        ' An added record is announced, so an open stock lookup refreshes.
        If commitOperation = MasterfileBroker.MasterfileCommitOperation.Add Then EntryPoint._mainForm.OnAddDeleteStockSiteRecord(Me, EventArgs.Empty, CurrMFRecord)
        Return True
    End Function

    ''' <summary>
    ''' The base DeleteData must succeed first; if it fails, nothing is sent. Unlike SaveData, every
    ''' successful delete is announced to the main form.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean
        If Not MyBase.DeleteData() Then
            Return False
        End If

        Dim commitOperation As MasterfileBroker.MasterfileCommitOperation = MasterfileBroker.MasterfileCommitOperation.Delete
        Dim addChangeDeleteParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(Me.CurrClonedMasterfileRecord)
        Dim addChangeDeleteRetVal As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, addChangeDeleteParms, New MasterfileBroker.STOCK_SITERecord, commitOperation)
        If Not TakePostAddChangeDeleteAction(Me, commitOperation, addChangeDeleteRetVal) Then Return False
        EntryPoint._mainForm.OnAddDeleteStockSiteRecord(Me, EventArgs.Empty, CurrMFRecord)
        Return True
    End Function

    ''' <summary>
    ''' Key fields are copied into the clone only in add mode. In every other mode the record is
    ''' written back unchanged, since all the boxes on this form hold key fields. DiNo is taken from
    ''' the user's value, not from a box.
    ''' </summary>
    Public Overrides Sub GetData()

        If CurrClonedMasterfileRecord IsNot Nothing Then
            Dim RdStateRec As STOCK_SITE = CType(CurrClonedMasterfileRecord.Value, STOCK_SITE)
            With RdStateRec
                If Mode = DATA_FORM_MODE.DATA_ADD Then
                    .DiNo = TELTANORClass.UserDiNo
                    .WhNo = Trim(txtWH.Text)
                    .YrNo = Trim(txtFY.Text)
                    .SkStock = Trim(txtStockNo.Text)
                    .No = Trim(txtSiteNo.Text)
                End If
            End With
            ' The edited copy is assigned back so the change reaches the cloned record.
            CurrClonedMasterfileRecord.Value = RdStateRec
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Returns Nothing when the current record is of another type, because TryCast is used instead
    ''' of CType.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.STOCK_SITERecord
        Get
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.STOCK_SITERecord)
        End Get
    End Property

#Region "Helpers"

    ''' <summary>
    ''' Takes the last two characters of the global FY. If reading it throws, the last two
    ''' characters of the user's year are used instead.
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
        ' No lookup is made for a blank box. The label then shows nothing instead of the
        ' not-defined marker.
        Dim whRec As MasterfileBroker.WAREHOUSERecord = Nothing
        Dim whNo As String = Trim(txtWH.Text)
        If Not String.IsNullOrEmpty(whNo) Then
            whRec = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(TELTANORClass.UserDiNo, whNo))
        End If
        If whRec IsNot Nothing Then
            ' A blue name means the record was found. A maroon marker means a value was typed but
            ' is not on file.
            lblWHName.ForeColor = Color.Blue
            lblWHName.Text = Trim(CType(whRec.Value, WAREHOUSE).NameAbbr)
        Else
            lblWHName.ForeColor = Color.Maroon
            lblWHName.Text = If(String.IsNullOrEmpty(whNo), Nothing, "<WH NOT DEFINED>")
        End If
        Return whRec
    End Function

    ''' <summary>
    ''' Looks the stock item up in the warehouse and FY on the screen and shows its description.
    ''' Returns the record, or Nothing when it is not on file.
    ''' </summary>
    Private Function ShowStockDescription() As MasterfileBroker.STOCKRecord
        Dim stockRec As MasterfileBroker.STOCKRecord = Nothing
        Dim skNo As String = Trim(txtStockNo.Text)
        ' The lookup needs both a stock number and a warehouse. The FY is passed as typed, even
        ' when blank. Any exception from the lookup is treated the same as the item not being on
        ' file.
        If Not String.IsNullOrEmpty(skNo) AndAlso Not String.IsNullOrEmpty(Trim(txtWH.Text)) Then
            Try
                stockRec = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(TELTANORClass.UserDiNo, Trim(txtWH.Text), Trim(txtFY.Text), skNo))
            Catch ex As Exception
                stockRec = Nothing
            End Try
        End If
        If stockRec IsNot Nothing Then
            lblStockDesc.ForeColor = Color.Blue
            lblStockDesc.Text = Trim(stockRec.ShortDesc)
        Else
            lblStockDesc.ForeColor = Color.Maroon
            lblStockDesc.Text = If(String.IsNullOrEmpty(skNo), Nothing, "<STOCK NOT ON FILE>")
        End If
        Return stockRec
    End Function

    ''' <summary>
    ''' Looks the site up and shows its name. Returns the record, or Nothing when the site is not
    ''' on file.
    ''' </summary>
    Private Function ShowSiteName() As MasterfileBroker.SITERecord
        Dim siteRec As MasterfileBroker.SITERecord = Nothing
        Dim siteNo As String = Trim(txtSiteNo.Text)
        ' Like the warehouse lookup, a blank site number skips the server call and clears the
        ' label.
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
        ' A zero time stamp shows the null-time constant. Otherwise the time is formatted as
        ' hours, minutes and seconds.
        Dim timeStr As String = If(timeStamp = 0, STR_NULL_TIME, HPTimetoStrMulti(timeStamp, "HH:mm:ss"))
        ' In add mode the same id appears on both lines and the dates are shown as unknown. The
        ' user's name is used only when the record carries no adding operator.
        If Mode = DATA_FORM_MODE.DATA_ADD Then
            If String.IsNullOrEmpty(addId) Then addId = Trim(TELTANORClass.UserName)
            lblAddedBy.Text = "Added by: " & addId & " on: ??/??/????"
            lblLastChangedBy.Text = "Changed by: " & addId & " on: ??/??/????"
            Return
        End If
        If String.IsNullOrEmpty(addId) Then addId = STR_NULL_ID
        If String.IsNullOrEmpty(chgId) Then chgId = STR_NULL_ID
        ' Zero dates show the null-date constant instead of a formatted date.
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
    ''' After the warehouse box is left, its value is processed and the warehouse label is
    ''' refreshed.
    ''' </summary>
    Private Sub txtWH_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWH.Validated
        VirtualReportForm.ValidateNumericValues(txtWH, e)
        ShowWarehouseName()
    End Sub

    Private Sub txtStockNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStockNo.Validated
        VirtualReportForm.ValidateNumericValues(txtStockNo, e)
        ShowStockDescription()
    End Sub

    Private Sub txtSiteNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSiteNo.Validated
        VirtualReportForm.ValidateNumericValues(txtSiteNo, e)
        ShowSiteName()
    End Sub

    ''' <summary>
    ''' The FY has no label of its own. Leaving the box refreshes the stock description, because the
    ''' stock lookup is keyed by the FY.
    ''' </summary>
    Private Sub txtFY_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated
        VirtualReportForm.ValidateNumericValues(txtFY, e)
        ShowStockDescription()
    End Sub

    ''' <summary>
    ''' IsDirty is recomputed on every text change: always False in inspect mode, otherwise whatever
    ''' TrackDataChange holds at that moment.
    ''' </summary>
    Private Sub AnyField_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWH.TextChanged, txtFY.TextChanged, txtStockNo.TextChanged, txtSiteNo.TextChanged
        IsDirty = If(Mode = DATA_FORM_MODE.DATA_INSPECT, False, TrackDataChange)
    End Sub

#End Region

End Class
