' Tracks which fields of each line in a receipts-batch grid have been edited, keeps running totals
' of those edits, and colours the edited cells. ChangeCountersInfo holds one ChangeCounters per
' grid line, matched by position. Each register or reset call updates that row's flags, rebuilds
' the TotalCounts from scratch, raises NotifyUpdateCountersNeeded with the new totals and can
' repaint the grid. Most public members swallow exceptions, so a failing step quietly skips the
' steps after it.
Imports System.ComponentModel


Imports DBInterface
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Security
Imports TELTANORSystem.Validation
Imports TELTANORSystem.GUI.ComboBoxExtension
Imports TELTANORSystem.GUI.ComboBoxExtension.ComboBoxListTypes
Imports TELTANORSystem.GUI.RTFControlExtension
Imports TELTANORSystem.Common
Imports TELTANORSystem.DTSProjectsNet
Imports TELTANORSystem.GUI.Windows.DataEntry
Imports TELTANORSystem.GUI.Controls

Partial Public Class frmAddReceiptsBatch
    Inherits frmMasterfileMaintenanceFormBase

#Region "Change Counters Info"
    ''' <summary>
    ''' Holds the per-line change flags for one grid, the colours used to show them, and the latest
    ''' totals computed from them.
    ''' </summary>
    Public Class ChangeCountersInfo
        Implements ICloneable
        ''' <summary>
        ''' Index i holds the flags for grid row i. It stays Nothing when the constructor gets fewer
        ''' than one line.
        ''' </summary>
        Private _Items() As ChangeCounters
        ''' <summary>
        ''' Captured from the grid's styles in the constructor, before any cell is highlighted, so
        ''' repainting can put unchanged cells back to their normal even-row colour.
        ''' </summary>
        Private _DefaultBackColorOfRows As Color
        Private _DefaultAlternatingBackColorOfRows As Color
        Private _HighlightColor As Color
        ''' <summary>
        ''' Repainting is skipped while this is Nothing, as it is after the parameterless
        ''' constructor.
        ''' </summary>
        Private _TheGrid As TELTANORGridNET
        Private _totalCountsInfo As TotalCounts

        ''' <summary>
        ''' Sets the colours of the overlay controls for columns 13 and 17. It is assigned only by
        ''' the grid constructor and by Clone.
        ''' </summary>
        Private _currSpecialControlsInfo As frmAddReceiptsBatch.SpecialControlsInfo

        Public Property Items As ChangeCounters()
            Get
                Return _Items
            End Get
            Set(value As ChangeCounters())
                _Items = value
            End Set
        End Property

        Public Property DefaultBackColorOfRows As Color
            Get
                Return _DefaultBackColorOfRows
            End Get
            Set(value As Color)
                _DefaultBackColorOfRows = value
            End Set
        End Property

        Public Property DefaultAlternatingBackColorOfRows As Color
            Get
                Return _DefaultAlternatingBackColorOfRows
            End Get
            Set(value As Color)
                _DefaultAlternatingBackColorOfRows = value
            End Set
        End Property

        Public Property HighlightColor As Color
            Get
                Return _HighlightColor
            End Get
            Set(value As Color)
                _HighlightColor = value
            End Set
        End Property

        Public Property TheGrid As TELTANORGridNET
            Get
                Return _TheGrid
            End Get
            Set(value As TELTANORGridNET)
                _TheGrid = value
            End Set
        End Property

        Public Property SpecialControlsInfo As frmAddReceiptsBatch.SpecialControlsInfo
            Get
                Return _currSpecialControlsInfo
            End Get
            Private Set(value As frmAddReceiptsBatch.SpecialControlsInfo)
                _currSpecialControlsInfo = value
            End Set
        End Property

        ''' <summary>
        ''' Leaves Items, grid and colours unset and creates zero-line totals. Clone relies on this
        ''' to build an empty instance.
        ''' </summary>
        Public Sub New()
            Try
                TotalCountsInfo = New TotalCounts()

            Catch ex As Exception

            End Try
        End Sub
        Public Sub New(grid As TELTANORGridNET, lineCount As Integer)
            TheGrid = grid
            ' Read here so these are the grid's own row colours rather than any highlight applied
            ' later.
            DefaultBackColorOfRows = TheGrid.DefaultCellStyle.BackColor
            DefaultAlternatingBackColorOfRows = TheGrid.AlternatingRowsDefaultCellStyle.BackColor
            HighlightColor = Color.LightSalmon
            SpecialControlsInfo = New frmAddReceiptsBatch.SpecialControlsInfo(grid, Me)

            ' A count of zero or less leaves Items as Nothing, so ItemCount returns 0 and the
            ' row-based methods do nothing. The totals are still created with the given count.
            If lineCount < 1 Then
            Else
                ReDim Items(lineCount - 1)
                ' ItemCount already reflects the ReDim above. For example, lineCount 4 gives
                ' Items(0..3), each a fresh ChangeCounters with every flag cleared.
                For i = 0 To ItemCount - 1
                    Items(i) = New ChangeCounters
                Next
            End If
            TotalCountsInfo = New TotalCounts(lineCount)
        End Sub


        ''' <summary>
        ''' Raised after every recompute with the TotalCounts just built. Because each recompute
        ''' creates a new object, a reference kept by a handler remains a snapshot of that moment.
        ''' </summary>
        Public Event NotifyUpdateCountersNeeded(ByVal sender As Object, ByVal e As EventArgs, ByVal changeInfo As TotalCounts)
        ''' <summary>
        ''' Returns 0 rather than throwing when Items is Nothing. Every index check relies on this.
        ''' </summary>
        Public ReadOnly Property ItemCount As Integer
            Get
                If Items Is Nothing Then Return 0
                Return Items.Length
            End Get
        End Property

        ''' <summary>
        ''' Clears every line, recomputes and notifies, but does not repaint, so callers must call
        ''' RepaintGridRows to remove highlights. With no lines it returns before the event, so no
        ''' notification is sent.
        ''' </summary>
        Public Sub ResetAll()
            Try
                If ItemCount <= 0 Then Exit Sub
                For Each itm In Items
                    itm.ResetAll()
                Next

                UpdateTotalCounters()
                RaiseEvent NotifyUpdateCountersNeeded(Me, EventArgs.Empty, TotalCountsInfo)
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Clears a flag through the row's own RegisterResetChange, then follows the same
        ''' recompute, notify and optional repaint steps as RegisterChange. An out-of-range row is
        ''' ignored without notifying.
        ''' </summary>
        Public Sub RegisterResetChange(rowIDX As Integer, changeIdx As ChangeCounters.ChangeCounterIndex, repaintRows As Boolean)
            Try
                If rowIDX < 0 Then Return
                If rowIDX >= ItemCount Then Return

                ' If an event handler throws, the exception is swallowed and the repaint below
                ' does not run.
                Items(rowIDX).RegisterResetChange(changeIdx)

                UpdateTotalCounters()
                RaiseEvent NotifyUpdateCountersNeeded(Me, EventArgs.Empty, TotalCountsInfo)

                If repaintRows Then RepaintGridRows(Me)
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Sets one flag on one row, rebuilds the totals and tells listeners. Pass repaintRows
        ''' False when registering many changes in a row, then repaint once at the end.
        ''' </summary>
        Public Sub RegisterChange(rowIDX As Integer, changeIdx As ChangeCounters.ChangeCounterIndex, repaintRows As Boolean)
            Try
                If rowIDX < 0 Then Return
                If rowIDX >= ItemCount Then Return

                Items(rowIDX).RegisterChange(changeIdx)

                UpdateTotalCounters()
                RaiseEvent NotifyUpdateCountersNeeded(Me, EventArgs.Empty, TotalCountsInfo)

                If repaintRows Then RepaintGridRows(Me)
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Rebuilds the totals rather than adjusting them, so repeated registrations of the same
        ''' flag never double-count. A line is counted once in TotalModifiedLines however many of
        ''' its flags are set.
        ''' </summary>
        Private Sub UpdateTotalCounters()
            Try
                If ItemCount <= 0 Then Exit Sub
                ' A fresh object is built on each call. With no lines the method exits first, so
                ' the previous totals are kept.
                TotalCountsInfo = New TotalCounts(ItemCount)
                For Each itm As ChangeCounters In Items
                    If itm.Changed Then
                        TotalCountsInfo.TotalModifiedLines += 1
                        ' Skipped lines count as modified too. Example: three lines, row 0 with
                        ' AffectGL and Tax, row 2 with SkipLine. This gives TotalModifiedLines 2,
                        ' TotalSkippedChanged 1, TotalAffectGLChanged 1, TotalTaxChanged 1,
                        ' TotalOtherChanged 1 and TotalUnModifiedLines 1.
                        If itm.SkipLine Then TotalCountsInfo.TotalSkippedChanged += 1
                        If itm.AffectGL Then TotalCountsInfo.TotalAffectGLChanged += 1
                        If itm.UseCUP Then TotalCountsInfo.TotalUseCUPChanged += 1
                        If itm.QtyToRcv Then TotalCountsInfo.TotalQtyToRcvChanged += 1
                        If itm.UnitPrice Then TotalCountsInfo.TotalUnitPriceChanged += 1
                        If itm.ReceiptDate Then TotalCountsInfo.TotalRcvDateChanged += 1
                        If itm.Handling Then TotalCountsInfo.TotalHandlingChanged += 1
                        If itm.Tax Then TotalCountsInfo.TotalTaxChanged += 1
                        If itm.QtyDamaged Then TotalCountsInfo.TotalQtyDmgChanged += 1
                        If itm.QtyBOrdered Then TotalCountsInfo.TotalQtyBOrderedChanged += 1
                        If itm.BOReason Then TotalCountsInfo.TotalBOReasonChanged += 1
                        If itm.RatioOrdIss Then TotalCountsInfo.TotalRatioOrdIssChanged += 1
                    End If
                Next

            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Returns True only when a line that is not marked as skipped has a change. Because
        ''' Changed includes SkipLine, the skip test must come first, or a batch whose only edits
        ''' are skips would report as changed.
        ''' </summary>
        Public Function HasChanged() As Boolean
            Dim result As Boolean = False
            Try
                If ItemCount <= 0 Then Return result
                For Each itm As ChangeCounters In Items
                    If itm.SkipLine Then Continue For
                    If itm.Changed Then
                        Return True
                    End If
                Next
            Catch ex As Exception

            End Try
            Return result
        End Function
        ''' <summary>
        ''' Unlike the parameterless overload, this counts a skip as a change. An out-of-range index
        ''' gives False.
        ''' </summary>
        Public Function HasChanged(rowIDX As Integer) As Boolean
            Dim result As Boolean = False

            Try
                If rowIDX < 0 Then Return result
                If rowIDX >= ItemCount Then Return result

                result = Items(rowIDX).Changed
            Catch ex As Exception

            End Try
            Return result

        End Function
        ''' <summary>
        ''' Delegates to the row's own HasChanged for the single field; out-of-range rows give
        ''' False.
        ''' </summary>
        Public Function HasChanged(rowIDX As Integer, changeIdx As ChangeCounters.ChangeCounterIndex) As Boolean
            Dim result As Boolean = False

            Try
                If rowIDX < 0 Then Return result
                If rowIDX >= ItemCount Then Return result

                result = Items(rowIDX).HasChanged(changeIdx)
            Catch ex As Exception

            End Try
            Return result

        End Function
        Public Property TotalCountsInfo As TotalCounts
            Get
                Return _totalCountsInfo
            End Get
            Private Set(value As TotalCounts)
                _totalCountsInfo = value
            End Set
        End Property

        ''' <summary>
        ''' The sender argument is not used. Rows are matched to Items by position, and row colours
        ''' alternate by the row's index in Items.
        ''' </summary>
        Public Sub RepaintGridRows(ByVal sender As Object)
            Try
                If TheGrid Is Nothing Then Exit Sub
                If TheGrid.Rows.Count <= 0 Then Exit Sub
                Dim rowIDX As Integer = 0
                Dim originalBackColor As Color
                For Each itm As ChangeCounters In Items
                    ' Even indexes (0, 2, …) take the default colour and odd indexes take the
                    ' alternating colour, so an unhighlighted cell matches its neighbours.
                    If (rowIDX Mod 2) = 0 Then
                        originalBackColor = DefaultBackColorOfRows
                    Else
                        originalBackColor = DefaultAlternatingBackColorOfRows
                    End If
                    If itm.Changed Then
                        ' Column 8 is highlighted whenever any flag on the line is set, acting as
                        ' a line-level marker.
                        TheGrid(8, rowIDX).Style.BackColor = HighlightColor

                        For spIDX As Integer = 11 To 25
                            ' The column index is passed directly as a change index, so the
                            ' ChangeCounterIndex values must equal the grid column numbers 11 to
                            ' 25 for the right cells to light up.
                            If itm.HasChanged(spIDX) Then
                                ' Columns 13 and 17 have an overlay control, a combo box and a
                                ' date picker respectively, drawn over the cell. Those controls
                                ' are coloured as well as the cell, or the highlight would stay
                                ' hidden beneath them.
                                If spIDX = 13 Then
                                    SpecialControlsInfo.SetComboBackColor(rowIDX, HighlightColor)
                                    TheGrid(spIDX, rowIDX).Style.BackColor = HighlightColor
                                ElseIf spIDX = 17 Then
                                    SpecialControlsInfo.SetDatePickerBackColor(rowIDX, HighlightColor)
                                    TheGrid(spIDX, rowIDX).Style.BackColor = HighlightColor
                                Else
                                    TheGrid(spIDX, rowIDX).Style.BackColor = HighlightColor
                                End If
                            Else
                                If spIDX = 13 Then
                                    TheGrid(spIDX, rowIDX).Style.BackColor = originalBackColor
                                    ' The overlay is reset to white rather than to the row colour,
                                    ' while the cell beneath takes the row colour.
                                    SpecialControlsInfo.SetComboBackColor(rowIDX, Color.White)
                                ElseIf spIDX = 17 Then
                                    TheGrid(spIDX, rowIDX).Style.BackColor = originalBackColor
                                    SpecialControlsInfo.SetDatePickerBackColor(rowIDX, Color.White)
                                Else
                                    TheGrid(spIDX, rowIDX).Style.BackColor = originalBackColor
                                End If
                            End If
                        Next
                    Else
                        ' For an unchanged line, every tracked column is restored regardless of
                        ' its flags, which clears highlights left over from a reset.
                        TheGrid(8, rowIDX).Style.BackColor = originalBackColor
                        For spIDX As Integer = 11 To 25
                            If spIDX = 13 Then
                                TheGrid(spIDX, rowIDX).Style.BackColor = originalBackColor
                                SpecialControlsInfo.SetComboBackColor(rowIDX, Color.White)
                            ElseIf spIDX = 17 Then
                                TheGrid(spIDX, rowIDX).Style.BackColor = originalBackColor
                                SpecialControlsInfo.SetDatePickerBackColor(rowIDX, Color.White)
                            Else
                                TheGrid(spIDX, rowIDX).Style.BackColor = originalBackColor
                            End If
                        Next
                    End If
                    rowIDX = rowIDX + 1
                Next
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Counts of changed lines per field, plus the total number of lines. It holds integers
        ''' only, so a memberwise copy is fully independent.
        ''' </summary>
        Public Class TotalCounts
            Implements ICloneable

            Private _totalLines As Integer
            Public Property TotalModifiedLines As Integer
            Public Property TotalSkippedChanged As Integer
            Public Property TotalAffectGLChanged As Integer
            Public Property TotalUseCUPChanged As Integer
            Public Property TotalQtyToRcvChanged As Integer
            Public Property TotalUnitPriceChanged As Integer
            Public Property TotalRcvDateChanged As Integer
            Public Property TotalHandlingChanged As Integer
            Public Property TotalTaxChanged As Integer
            Public Property TotalQtyDmgChanged As Integer
            Public Property TotalQtyBOrderedChanged As Integer
            Public Property TotalBOReasonChanged As Integer
            Public Property TotalRatioOrdIssChanged As Integer

            Public Sub New()
                Me.New(0)
            End Sub
            Public Sub New(lineCount As Integer)
                ' Set only here, so TotalLines always equals the line count the totals were built
                ' for.
                Me.TotalLines = lineCount
            End Sub

            Public Property TotalLines As Integer
                Get
                    Return _totalLines
                End Get
                Private Set(value As Integer)
                    _totalLines = value
                End Set
            End Property

            ''' <summary>
            ''' Sums the same six fields that ChangeCounters.OtherChanges groups, so a line with
            ''' both Tax and Handling set adds 2 here.
            ''' </summary>
            Public ReadOnly Property TotalOtherChanged As Integer
                Get
                    Return TotalHandlingChanged + TotalTaxChanged + TotalQtyDmgChanged + TotalQtyBOrderedChanged + TotalBOReasonChanged + TotalRatioOrdIssChanged
                End Get
            End Property

            Public ReadOnly Property TotalUnModifiedLines As Integer
                Get
                    Dim result As Integer = 0
                    ' With zero lines this returns 0 instead of subtracting. Otherwise, for
                    ' example, 10 lines with 3 modified gives 7.
                    If TotalLines = 0 Then Return result
                    Return TotalLines - TotalModifiedLines
                End Get
            End Property

            Public Function Clone() As Object Implements ICloneable.Clone
                Return MemberwiseClone()
            End Function
        End Class

        ''' <summary>
        ''' Deep-copies the rows' flags and totals but shares the same grid, so repainting a clone
        ''' colours the original grid. The new instance has no event subscribers.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim result As New ChangeCountersInfo

            With result
                ' With no lines the result is the empty instance from the parameterless
                ' constructor: no grid, no colours and zero-line totals.
                If ItemCount > 0 Then
                    Dim itms(ItemCount - 1) As ChangeCounters
                    For i = 0 To ItemCount - 1
                        itms(i) = Items(i).Clone
                    Next
                    .Items = itms
                    .DefaultAlternatingBackColorOfRows = DefaultAlternatingBackColorOfRows
                    .DefaultBackColorOfRows = DefaultBackColorOfRows
                    .HighlightColor = HighlightColor
                    .TheGrid = TheGrid
                    ' The fields are written directly because the property setters are private to
                    ' the original instance's use.
                    ._totalCountsInfo = _totalCountsInfo.Clone
                    ._currSpecialControlsInfo = _currSpecialControlsInfo
                End If
            End With
            Return result
        End Function

    End Class

    Partial Public Class ChangeCounters
        Implements ICloneable
        ''' <summary>
        ''' One flag per editable field of a line; True means that field was changed since the last
        ''' reset.
        ''' </summary>
        Public SkipLine As Boolean
        Public AffectGL As Boolean
        Public UseCUP As Boolean
        Public QtyToRcv As Boolean
        Public UnitPrice As Boolean
        Public ReceiptDate As Boolean
        Public Handling As Boolean
        Public Tax As Boolean
        Public QtyDamaged As Boolean
        Public QtyBOrdered As Boolean
        Public BOReason As Boolean
        Public RatioOrdIss As Boolean
        ''' <summary>
        ''' Groups the six less common fields. It must stay in step with
        ''' TotalCounts.TotalOtherChanged.
        ''' </summary>
        Public ReadOnly Property OtherChanges As Boolean
            Get
                Return Handling OrElse Tax OrElse QtyDamaged OrElse QtyBOrdered OrElse BOReason OrElse RatioOrdIss

            End Get
        End Property
        Public ReadOnly Property Changed As Boolean
            Get
                ' True when any flag, including SkipLine, is set. Callers that want to ignore
                ' skipped lines must test SkipLine separately.
                Return SkipLine OrElse AffectGL OrElse UseCUP OrElse QtyToRcv OrElse UnitPrice OrElse ReceiptDate OrElse OtherChanges

            End Get
        End Property

        ''' <summary>
        ''' Clears every flag. RegisterChange also calls it before marking a line as skipped.
        ''' </summary>
        Public Sub ResetAll()
            SkipLine = False
            AffectGL = False
            UseCUP = False
            QtyToRcv = False
            UnitPrice = False
            ReceiptDate = False
            Handling = False
            Tax = False
            QtyDamaged = False
            QtyBOrdered = False
            BOReason = False
            RatioOrdIss = False
        End Sub
        ''' <summary>
        ''' Only ever sets flags; negative, Undefined and unmatched indexes leave the line
        ''' unchanged. Registering the same field twice has the same effect as once.
        ''' </summary>
        Public Sub RegisterChange(ByVal changeIdx As ChangeCounters.ChangeCounterIndex)
            Try
                If changeIdx < 0 Then Exit Sub
                If changeIdx = ChangeCounters.ChangeCounterIndex.Undefined Then Exit Sub

                ' Skipping a line first discards the line's other recorded edits, so a newly
                ' skipped line shows only the skip. Fields registered afterwards are still added
                ' on top.
                If changeIdx = ChangeCounters.ChangeCounterIndex.SkipLine Then
                    ResetAll()
                    SkipLine = True
                ElseIf changeIdx = ChangeCounters.ChangeCounterIndex.AffectGL Then
                    AffectGL = True
                ElseIf changeIdx = ChangeCounters.ChangeCounterIndex.UseCUP Then
                    UseCUP = True
                ElseIf changeIdx = ChangeCounters.ChangeCounterIndex.QtyToRcv Then
                    QtyToRcv = True
                ElseIf changeIdx = ChangeCounters.ChangeCounterIndex.UnitPrice Then
                    UnitPrice = True
                ElseIf changeIdx = ChangeCounters.ChangeCounterIndex.RcvDate Then
                    ReceiptDate = True
                ElseIf changeIdx = ChangeCounters.ChangeCounterIndex.Handling Then
                    Handling = True
                ElseIf changeIdx = ChangeCounters.ChangeCounterIndex.Tax Then
                    Tax = True
                ElseIf changeIdx = ChangeCounters.ChangeCounterIndex.QtyDmg Then
                    QtyDamaged = True
                ElseIf changeIdx = ChangeCounters.ChangeCounterIndex.QtyBOrd Then
                    QtyBOrdered = True
                ElseIf changeIdx = ChangeCounters.ChangeCounterIndex.BOReason Then
                    BOReason = True
                ElseIf changeIdx = ChangeCounters.ChangeCounterIndex.RatioOrdIss Then
                    RatioOrdIss = True
                End If
            Catch ex As Exception

            End Try
        End Sub
    End Class
#End Region

End Class
