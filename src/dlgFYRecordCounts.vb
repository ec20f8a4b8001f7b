' Shows, in a dialog, a side-by-side count of warehouse, stock and balance-price records for two
' fiscal years of one warehouse, followed by numbered warnings. The caller sets CurrData,
' CurrFromFY, CurrToFY, CurrWH, CurrStepCode and CurrGenerateNewRecsFlag before showing the form.
' Load checks CurrData and then calls DisplayCurrData, which fills the grid from
' CurrData.GetRecordCountTable and writes the warning label. IsWarningMode shows or hides the
' label and the Cancel button. Exceptions in the handlers are swallowed, so a failure leaves the
' form partly filled rather than raising an error.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Public Class dlgFYRecordCounts

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each position is the column index j into the second dimension of the table from
    ''' GetRecordCountTable. Entries 0 to 3 are parameter and item counts, and 4 to 9 are
    ''' balance-price categories. The display order comes from arySort in DisplayCurrData, not from
    ''' this order.
    ''' </summary>
    Private Shared HeaderArray() As String = New String() {"Warehouse Parameters", "Warehouse-Site Parameters", "Stock-Site Parameters", "Stock Item Count", _
                                                           "Beginning Balance Price > $0.00", "Ending Balance Price > $0.00", _
                                                           "Beginning Balance Price < $0.00", "Ending Balance Price < $0.00", _
                                                           "Beginning Balance Price = $0.00", "Ending Balance Price = $0.00"}
    ''' <summary>
    ''' Any error from the grid's output routine is silently ignored.
    ''' </summary>
    Private Sub btnGridOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridOutput.Click
        Try
            Me.grdRecordCount.OutputGrid()
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub dlgFYRecordCounts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The form is hidden before the check, so when there is no data only the message box
            ' appears before the form closes.
            Me.Visible = False
            If CurrData Is Nothing Then
                MsgBox("No data to display", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Invaid data")
                Me.Close()
                Exit Sub
            End If
            Me.Visible = True
            ' Grid output is saved to a temp folder under the user's QCC data path.
            Me.grdRecordCount.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser + "\temp\"
            Me.DisplayCurrData(sender, e)

        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private _currData As MasterfileBroker.YearEndRecCountInfo
    Public Property CurrData() As MasterfileBroker.YearEndRecCountInfo
        Get
            Return Me._currData
        End Get
        Set(ByVal Value As MasterfileBroker.YearEndRecCountInfo)
            Me._currData = Value
        End Set
    End Property

    Public Sub DisplayCurrData(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Me.CurrData Is Nothing Then
                MsgBox("No data to display", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Invaid data")
                Me.Close()
            End If
            ' These objects are only used to confirm that both years have a control record. The
            ' Open/Closed text shown later comes from CurrFromFY and CurrToFY instead.
            Dim fromFY As New MasterfileBroker.FiscalYear(Me.CurrData.WhNo, Me.CurrData.FromYear)
            Dim toFY As New MasterfileBroker.FiscalYear(Me.CurrData.WhNo, Me.CurrData.ToYear)
            If fromFY.CurrFYControlRecord Is Nothing Then
                MsgBox("The fiscal year control file for " + Me.CurrData.FromYear + " is not defined", _
                    MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "FY undefined")
                Me.Close()
                Exit Sub
            ElseIf toFY.CurrFYControlRecord Is Nothing Then
                MsgBox("The fiscal year control file for " + Me.CurrData.ToYear + " is not defined", _
                    MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "FY undefined")
                Me.Close()
                Exit Sub
            End If

            ' Maps display row i to header index j. For example, i=4 gives j=8 (Beginning =
            ' $0.00), i=5 gives 4 (Beginning > $0.00) and i=6 gives 6 (Beginning < $0.00). Rows 7
            ' to 9 give the Ending rows in the same =, >, < order.
            Dim arySort() As Integer = New Integer() {0, 1, 2, 3, 8, 4, 6, 9, 5, 7}
            With Me.grdRecordCount
                .ClearGrid()
                .Columns.Item(1).HeaderText = "FY: " + Me.CurrData.FromYear
                .Columns.Item(2).HeaderText = "FY: " + Me.CurrData.ToYear
                .Columns.Item(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns.Item(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Item(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

                ' The first index is the year column (0 = from year, 1 = to year). The second
                ' index is the HeaderArray position.
                Dim aryData(,) As Double = Me.CurrData.GetRecordCountTable
                Dim strData As String

                ' The district row and the warehouse row share the same bold font.
                .AddRow()
                .SetCellValue(0, .RowCount - 1, "DI: " + __GlobalDistrict.DisplayDesc)
                Dim font1 As Font = New Font(.Rows(.RowCount - 1).DefaultCellStyle.Font, FontStyle.Bold)
                .Rows(.RowCount - 1).DefaultCellStyle.Font = font1

                .AddRow()
                .SetCellValue(0, .RowCount - 1, "WH: " + Me.CurrWH.DisplayDesc)
                ' Cells in columns 1 and 2 show whether each fiscal year is open or closed.
                strData = IIf(Me.CurrFromFY.Open, "Open", "Closed")
                .SetCellValue(1, .RowCount - 1, strData)
                strData = IIf(Me.CurrToFY.Open, "Open", "Closed")
                .SetCellValue(2, .RowCount - 1, strData)
                .Rows(.RowCount - 1).DefaultCellStyle.Font = font1

                ' Adds a blank spacer row between the header rows and the counts.
                .AddRow()
                For i As Integer = 0 To dlgFYRecordCounts.HeaderArray.Length - 1
                    .AddRow()
                    Dim rowIdx As Integer = .Rows.Count - 1
                    Dim j As Integer = arySort(i)
                    ' The first four display rows are flush left, and the six balance-price rows
                    ' are indented four spaces under them.
                    If i <= 3 Then
                        .SetCellValue(0, rowIdx, dlgFYRecordCounts.HeaderArray(j))
                    Else
                        .SetCellValue(0, rowIdx, Space(4) + dlgFYRecordCounts.HeaderArray(j))
                    End If
                    For k As Integer = 1 To 2
                        ' When __IsQDBI is set, the value is written as a formatted string.
                        ' Otherwise the raw Double goes into the cell.
                        If __IsQDBI Then
                            strData = GetFormattedNumericValue(aryData(k - 1, j), 2, 12, True)
                            .SetCellValue(k, rowIdx, strData)
                        Else
                            .SetCellValue(k, rowIdx, aryData(k - 1, j))
                        End If
                    Next
                    ' Adds blank rows after Stock-Site Parameters, after Stock Item Count and
                    ' after the last Beginning row (i=6), which separates the groups.
                    If i = 2 OrElse i = 3 OrElse i = 6 Then .AddRow()
                Next
            End With
            ' The step-specific warning is always checked. The generic-record warning is checked
            ' only when new records are not being generated.
            Dim msg As String = Me.CurrData.GetWarningMessage(Me.CurrStepCode)

            Dim count As Integer = 0
            ' Each warning found raises count, gets the next number and turns the label red.
            Me.lblMsg.Text = "Warning(s):" + Chr(13) + Chr(10)
            If Not String.IsNullOrEmpty(msg) Then
                count = count + 1
                Me.lblMsg.ForeColor = Color.Red
                Me.lblMsg.Text += count.ToString + ") " + msg + Chr(13) + Chr(10)
            End If
            If Not Me.CurrGenerateNewRecsFlag Then
                msg = Me.CurrData.GetGenericRecordWarningMessage
                If Not String.IsNullOrEmpty(msg) Then
                    count = count + 1
                    Me.lblMsg.ForeColor = Color.Red
                    Me.lblMsg.Text += count.ToString + ") " + msg
                End If
            End If

            ' In a single-line If, both statements after Then run only when count is 0. This
            ' replaces the "Warning(s):" heading with a green ready message.
            If count = 0 Then Me.lblMsg.ForeColor = Color.Green : Me.lblMsg.Text = "Ready to launch job."

        Catch ex As Exception
            'do nothing
        End Try
    End Sub
    ''' <summary>
    ''' Setting this shows or hides the warning label and the Cancel button together, so the user
    ''' can cancel only in warning mode.
    ''' </summary>
    Private _isWarningMode As Boolean = False
    Public Property IsWarningMode() As Boolean
        Get
            Return Me._isWarningMode
        End Get
        Set(ByVal Value As Boolean)
            Me._isWarningMode = Value
            Try
                Me.lblMsg.Visible = Value
                Me.Cancel_Button.Visible = Value
            Catch ex As Exception
                'do nothing
            End Try
        End Set
    End Property

    Private _currFromFY As MasterfileBroker.FiscalYear
    Public Property CurrFromFY() As MasterfileBroker.FiscalYear
        Get
            Return Me._currFromFY
        End Get
        Set(ByVal Value As MasterfileBroker.FiscalYear)
            Me._currFromFY = Value
        End Set
    End Property

    Private _currGenerateNewRecsFlag As Boolean

    Public Property CurrGenerateNewRecsFlag() As Boolean
        Get
            Return Me._currGenerateNewRecsFlag
        End Get
        Set(ByVal Value As Boolean)
            Me._currGenerateNewRecsFlag = Value
        End Set
    End Property

    ''' <summary>
    ''' Passed to CurrData.GetWarningMessage to choose the step-specific warning, and 0 if never
    ''' set.
    ''' </summary>
    Private _currStepCode As Integer = 0
    Public Property CurrStepCode() As Integer
        Get
            Return Me._currStepCode
        End Get
        Set(ByVal Value As Integer)
            Me._currStepCode = Value
        End Set
    End Property


    Private _currToFY As MasterfileBroker.FiscalYear
    Public Property CurrToFY() As MasterfileBroker.FiscalYear
        Get
            Return Me._currToFY
        End Get
        Set(ByVal Value As MasterfileBroker.FiscalYear)
            Me._currToFY = Value
        End Set
    End Property

    Private _currWH As MasterfileBroker.WAREHOUSERecord
    Public Property CurrWH() As MasterfileBroker.WAREHOUSERecord
        Get
            Return Me._currWH
        End Get
        Set(ByVal Value As MasterfileBroker.WAREHOUSERecord)
            Me._currWH = Value
        End Set
    End Property

    ''' <summary>
    ''' Clears the warning label text so nothing shows until DisplayCurrData fills it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Try
            Me.lblMsg.Text = Nothing
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

End Class
