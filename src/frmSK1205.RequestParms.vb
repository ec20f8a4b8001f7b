' Holds the request parameters for the SK1205 report and the form-level handlers for its toolbar,
' menus and selection combo boxes. Callers fill the nested class through its constructor and
' properties, then ToString writes every field in a fixed order and fixed widths into one string.
' During that call, ToString also sets the stock class range labels and dash separators from
' StockClassSelection. The handlers keep each menu item's Enabled state in step with the toolbar
' button of the same suffix, and turn the stock class or stock item group box controls on or off
' from the selection combos.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Partial Public Class frmSK1205
    Inherits VirtualReportForm

    Public Class SK1205RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' Used only as the starting capacity of the StringBuilder in ToString; it does not limit
        ''' the length of the result.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        ''' <summary>
        ''' Being private, this constructor can be called only inside the class, so outside code
        ''' must supply district, warehouse, year and title.
        ''' </summary>
        Private Sub New()

        End Sub

        ''' <summary>
        ''' The siteNo default of "0000" matches the initial value of _siteNumber, so both ways of
        ''' building the object begin with the same site.
        ''' </summary>
        Sub New(newDist As String, newWareHouse As String, newFy As String, reptTitle As String, Optional siteNo As String = "0000")
            Dist = newDist
            WareHouse = newWareHouse
            FY = newFy
            ReportTitle = reptTitle
            SiteNumber = siteNo
        End Sub

        ''' <summary>
        ''' Because this uses Overloads and not Overrides, a call made through an Object reference
        ''' runs Object.ToString; the fixed layout comes only through IReportRequestParms or this
        ''' type.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IReportRequestParms.ToString
            Dim sb As New Text.StringBuilder(SIZE)

            With sb
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                ' The full year from getFullYear is written here, and later its third and fourth
                ' characters are written again; that later Substring throws if the value is
                ' shorter than four characters.
                .Append(getFullYear(FY))
                ' SiteNumber is appended without a width, so its length moves the position of
                ' every field that follows.
                .Append(SiteNumber)
                .Append(GetFixedLengthString(StreamFile, 30, " "c, True))
                .Append(GetFixedLengthString(WareHouse, 2, " "c, True))
                .Append(getFullYear(FY).Substring(2, 2))
                .Append(GetFixedLengthString(FyProcessing, 1, " "c, True))
                .Append(GetFixedLengthString(ReportTitle, 30, " "c, True))
                .Append(GetFixedLengthString(ReportType, 1, " "c, True))
                .Append(GetFixedLengthString(ExtractType, 1, " "c, True))
                .Append(GetFixedLengthString(ReportSort, 1, " "c, True))
                .Append(GetFixedLengthString(ReportFormat, 1, " "c, True))
                .Append(BooleanToHPYesNo(PrintWHLocs, False))
                .Append(GetFixedLengthString(StockClassSelection, 1, " "c, True))
                ' A Nothing selection compares equal to an empty string in VB, so it takes the
                ' Else branch. Any value other than an exact "R" also goes there.
                If StockClassSelection = "R" Then
                    ' Each label is nine characters, the same as Space(9), so the four range slots
                    ' add 36 characters whichever branch runs. Values set earlier on ScRange_1 to
                    ' ScRange_4 and Dashes are replaced here.
                    ScRange_1 = "[Range 1]"
                    ScRange_2 = "[Range 2]"
                    ScRange_3 = "[Range 3]"
                    ScRange_4 = "[Range 4]"
                    Dashes = {"-", "-", "-", "-"}
                Else
                    ScRange_1 = Space(9)
                    ScRange_2 = Space(9)
                    ScRange_3 = Space(9)
                    ScRange_4 = Space(9)
                    Dashes = {" ", " ", " ", " "}
                End If
                .Append(ScRange_1)
                .Append(ScRange_2)
                .Append(ScRange_3)
                .Append(ScRange_4)


                ' A separator follows each odd position. For i = 1, 3, 5 and 7, CInt((i + 1) / 2 -
                ' 1) gives 0, 1, 2 and 3, so the classes come out in pairs such as element 0, dash
                ' 0, element 1. StockClasses needs at least eight entries, or the index throws.
                For i As Integer = 1 To 8
                    .Append(GetFixedLengthString(StockClasses(i - 1), 2, " "c, True))
                    If i Mod 2 = 1 Then
                        .Append(Dashes(CInt((i + 1) / 2 - 1)))
                    End If
                Next

                .Append(GetFixedLengthString(StockItemsSelection, 1, " "c, True))

                ' StockItems needs at least 30 entries; each one takes six characters.
                For i As Integer = 1 To 30
                    .Append(GetFixedLengthString(StockItems(i - 1), 6, " "c, True))
                Next

                ' The trailing run of spaces ends the record after the stock items.
                .Append(_rfu)

            End With

            Return sb.ToString()

        End Function

        ''' <summary>
        ''' Anything assigned here is replaced when ToString runs, so setting it has no effect on
        ''' the output.
        ''' </summary>
        Public Property Dashes As String()
            Get
                Return _dashes
            End Get
            Set(value As String())
                _dashes = value
            End Set
        End Property

        Public Property Dist As String
            Get
                Return _dist
            End Get
            Set(value As String)
                _dist = value
            End Set
        End Property

        Public Property ExtractType As String
            Get
                Return _extractType
            End Get
            Set(value As String)
                _extractType = value
            End Set
        End Property

        Public Property FyProcessing As String
            Get
                Return _fyProcessing
            End Get
            Set(value As String)
                _fyProcessing = value
            End Set
        End Property

        Public Property PrintWHLocs As Boolean
            Get
                Return _printWHLocs
            End Get
            Set(value As Boolean)
                _printWHLocs = value
            End Set
        End Property

        Public Property ReportFormat As String
            Get
                Return _reportFormat
            End Get
            Set(value As String)
                _reportFormat = value
            End Set
        End Property

        Public Property ReportSort As String
            Get
                Return _reportSort
            End Get
            Set(value As String)
                _reportSort = value
            End Set
        End Property

        ''' <summary>
        ''' ScRange_1 through ScRange_4 are replaced in ToString like Dashes, so their setters do
        ''' not change the generated string.
        ''' </summary>
        Public Property ScRange_1 As String
            Get
                Return _scRange_1
            End Get
            Set(value As String)
                _scRange_1 = value
            End Set
        End Property

        Public Property ScRange_2 As String
            Get
                Return _scRange_2
            End Get
            Set(value As String)
                _scRange_2 = value
            End Set
        End Property

        Public Property ScRange_3 As String
            Get
                Return _scRange_3
            End Get
            Set(value As String)
                _scRange_3 = value
            End Set
        End Property

        Public Property ScRange_4 As String
            Get
                Return _scRange_4
            End Get
            Set(value As String)
                _scRange_4 = value
            End Set
        End Property

        ''' <summary>
        ''' By default this is an eight-element array of Nothing entries. Assigning a shorter array
        ''' makes the pairing loop in ToString throw.
        ''' </summary>
        Public Property StockClasses As String()
            Get
                Return _stockClasses
            End Get
            Set(value As String())
                _stockClasses = value
            End Set
        End Property

        Public Property StockClassSelection As String
            Get
                Return _stockClassSelection
            End Get
            Set(value As String)
                _stockClassSelection = value
            End Set
        End Property

        ''' <summary>
        ''' By default this holds 30 Nothing entries; the item loop in ToString reads exactly 30.
        ''' </summary>
        Public Property StockItems As String()
            Get
                Return _stockItems
            End Get
            Set(value As String())
                _stockItems = value
            End Set
        End Property

        Public Property StockItemsSelection As String
            Get
                Return _stockItemsSelection
            End Get
            Set(value As String)
                _stockItemsSelection = value
            End Set
        End Property

        Public Property WareHouse As String
            Get
                Return _wareHouse
            End Get
            Set(value As String)
                _wareHouse = value
            End Set
        End Property

        Public Property FY As String
            Get
                Return _FY
            End Get
            Set(value As String)
                _FY = value
            End Set
        End Property

        Public Property ReportTitle As String
            Get
                Return _reportTitle
            End Get
            Set(value As String)
                _reportTitle = value
            End Set
        End Property

        Public Property ReportType As String
            Get
                Return _reportType
            End Get
            Set(value As String)
                _reportType = value
            End Set
        End Property

        Public Property SiteNumber As String
            Get
                Return _siteNumber
            End Get
            Set(value As String)
                _siteNumber = value
            End Set
        End Property

        Public Property StreamFile As String
            Get
                Return _streamFile
            End Get
            Set(value As String)
                _streamFile = value
            End Set
        End Property

        Private _dist As String
        Private _FY As String
        Private _siteNumber As String = "0000"
        ''' <summary>
        ''' This is the default stream file name; ToString writes it into a 30-character field.
        ''' </summary>
        Private _streamFile As String = "SK1205ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _fyProcessing As String
        Private _reportTitle As String = Nothing
        Private _reportType As String
        Private _extractType As String
        Private _reportSort As String
        Private _reportFormat As String
        Private _printWHLocs As Boolean
        Private _stockClassSelection As String
        Private _scRange_1 As String
        Private _scRange_2 As String
        Private _scRange_3 As String
        Private _scRange_4 As String
        Private _dashes As String()
        ''' <summary>
        ''' Declaring the upper bound as 7 gives eight elements, numbered 0 to 7.
        ''' </summary>
        Private _stockClasses(7) As String
        Private _stockItemsSelection As String
        ''' <summary>
        ''' Declaring the upper bound as 29 gives 30 elements, which matches the item loop.
        ''' </summary>
        Private _stockItems(29) As String
        ''' <summary>
        ''' These 3681 spaces fill out the end of the record after all named fields.
        ''' </summary>
        Private _rfu As String = Space(3681)

    End Class

#Region "Form Level Controls"

    ''' <summary>
    ''' A single handler serves all six toolbar buttons. It builds the matching menu name by
    ''' swapping the first three characters for "tsm", so tsbReset maps to tsmReset.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    tsbPrintScreen.EnabledChanged, tsbReset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, _
    tsbSaveReportPreset.EnabledChanged, tsbSubmitJob.EnabledChanged, tsbUndoChanges.EnabledChanged
        If sender IsNot Nothing Then
            Dim tsb As ToolStripButton = DirectCast(sender, ToolStripButton)
            Dim tsmi As ToolStripMenuItem = Nothing
            Dim menuItemName As String = "tsm" & tsb.Name.Substring(3)
            ' Every top-level menu is searched, so each dropdown that holds an item with that name
            ' gets the button's Enabled state.
            For i As Integer = 0 To MenuStrip1.Items.Count - 1
                Try
                    ' A top-level entry or found item that is not a ToolStripMenuItem makes
                    ' DirectCast throw; the Catch then moves on to the next menu.
                    tsmi = DirectCast(DirectCast(MenuStrip1.Items.Item(i), ToolStripMenuItem).DropDownItems(menuItemName), ToolStripMenuItem)
                Catch ex As Exception
                    Continue For
                End Try
                If tsmi IsNot Nothing Then
                    tsmi.Enabled = tsb.Enabled
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' The same handler serves both selection combos. Index 0 disables the related controls and any
    ''' other index enables them. Any exception is swallowed, so a failure leaves the controls as
    ''' they were.
    ''' </summary>
    Private Sub cmbStockClassSelection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStockClassSelection.SelectedIndexChanged, _
    cmbStockItemsSelection.SelectedIndexChanged
        Try
            Dim cmbo As TELTANORSystem.GUI.Controls.TELTANORComboBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORComboBox)

            If cmbo Is Nothing Then
                Exit Sub
            End If

            Dim enableControls As Boolean = cmbo.SelectedIndex <> 0

            If cmbo Is cmbStockClassSelection Then
                ' The selection combo itself is passed in the array argument along with its group
                ' box.
                ClearComboBoxesInGroupBox(sender, e, Me.grpStockClass, enableControls, New TELTANORSystem.GUI.Controls.TELTANORComboBox() {cmbStockClassSelection})
            Else
                ClearTextBoxesInGroupBox(sender, e, Me.grpStockItems, enableControls)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Undo is hidden in both the menu and the toolbar, so it is never shown on this form.
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmSK1205_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


    End Sub

    Private Sub frmSK1205_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Every key press that reaches the form passes Nothing to DisplayStatus. Errors are
            ' swallowed so typing never raises an exception.
            Me.DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub

#End Region
End Class
