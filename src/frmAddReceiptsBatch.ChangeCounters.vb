' Tracks, for each editable receipt-line field, whether a change is flagged, using
' ChangeCounterIndex as the key. RegisterResetChange clears one field's flag and HasChanged reads
' it. Both methods map each index to the same flag. Clone returns a shallow memberwise copy of the
' whole set of flags.
Partial Public Class frmAddReceiptsBatch
    Inherits frmMasterfileMaintenanceFormBase


#Region "Private divs"
    Partial Public Class ChangeCounters
        Implements ICloneable
        ''' <summary>
        ''' Values have gaps (16, 20 and 24 are unused), and UnSpecified and Undefined both equal 0,
        ''' meaning no field.
        ''' </summary>
        Public Enum ChangeCounterIndex
            UnSpecified = 0
            Undefined = UnSpecified
            SkipLine = 11
            AffectGL = 12
            UseCUP = 13
            QtyToRcv = 14
            UnitPrice = 15
            RcvDate = 17
            Handling = 18
            Tax = 19
            QtyDmg = 21
            QtyBOrd = 22
            BOReason = 23
            RatioOrdIss = 25
        End Enum

        ''' <summary>
        ''' Index 0, negative indexes and gap values leave every flag unchanged, and any exception
        ''' is swallowed.
        ''' </summary>
        Public Sub RegisterResetChange(ByVal changeIdx As ChangeCounterIndex)
            Try
                Select Case changeIdx
                    ' Negative values are possible when an Integer is cast to the enum.
                    Case Is < 0, 0 : Exit Sub
                    Case ChangeCounterIndex.SkipLine : SkipLine = False
                    Case ChangeCounterIndex.AffectGL : AffectGL = False
                    Case ChangeCounterIndex.UseCUP : UseCUP = False
                    Case ChangeCounterIndex.QtyToRcv : QtyToRcv = False
                    Case ChangeCounterIndex.UnitPrice : UnitPrice = False
                    ' The enum name differs from the flag name here: index 17 clears ReceiptDate.
                    Case ChangeCounterIndex.RcvDate : ReceiptDate = False
                    Case ChangeCounterIndex.Handling : Handling = False
                    Case ChangeCounterIndex.Tax : Tax = False
                    Case ChangeCounterIndex.QtyDmg : QtyDamaged = False
                    Case ChangeCounterIndex.QtyBOrd : QtyBOrdered = False
                    Case ChangeCounterIndex.BOReason : BOReason = False
                    Case ChangeCounterIndex.RatioOrdIss : RatioOrdIss = False
                    ' Gap values such as 16 land here and change nothing.
                    Case Else
                        'Nothing
                End Select
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Returns the flag mapped to the index, using the same mapping as RegisterResetChange.
        ''' </summary>
        Public Function HasChanged(ByVal changeIdx As ChangeCounterIndex) As Boolean
            Dim result As Boolean = False
            If changeIdx = ChangeCounterIndex.UnSpecified Then Return result
            Select Case changeIdx
                Case ChangeCounterIndex.SkipLine : Return SkipLine
                Case ChangeCounterIndex.AffectGL : Return AffectGL
                Case ChangeCounterIndex.UseCUP : Return UseCUP
                Case ChangeCounterIndex.QtyToRcv : Return QtyToRcv
                Case ChangeCounterIndex.UnitPrice : Return UnitPrice
                Case ChangeCounterIndex.RcvDate : Return ReceiptDate
                Case ChangeCounterIndex.Handling : Return Handling
                Case ChangeCounterIndex.Tax : Return Tax
                Case ChangeCounterIndex.QtyDmg : Return QtyDamaged
                Case ChangeCounterIndex.QtyBOrd : Return QtyBOrdered
                Case ChangeCounterIndex.BOReason : Return BOReason
                Case ChangeCounterIndex.RatioOrdIss : Return RatioOrdIss
                ' Negative or gap indexes, such as 20, report False.
                Case Else
                    Return result
            End Select
        End Function

        ''' <summary>
        ''' MemberwiseClone copies field values shallowly into a new instance.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Return Me.MemberwiseClone
        End Function

    End Class

#End Region


End Class
