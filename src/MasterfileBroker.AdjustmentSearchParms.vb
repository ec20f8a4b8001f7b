' Builds the fixed-width request string for an adjustment search from the values a caller sets
' through the properties below. ToString writes each property in a set order, padding every field
' to a set width, so each value sits at a known offset. The backing fields, SIZE and the filling
' of Dist come from another part of this partial class. Dist is read-only here, and all other
' inputs are set through properties before ToString is called.
Imports System.Text
Imports System.Linq
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.qssnetwcfserviceswrapper

Partial Public Class MasterfileBroker

#Region " IADJUST.NET PARMS AND RETURN DATA TYPES "

#Region " ADJUSTMENTSEARCHPARMS DATA TYPE "

#Region " ADJUSTMENTSEARCHPARMS CLASS "
    Partial Public Class AdjustmentSearchParms
        Implements IDataRequestParms

        ''' <summary>
        ''' Field order is district, warehouse, FY, ten stock numbers, the adjustment date range,
        ''' description, audit ID, the audit date range, transfer warehouse and its flag, adjustment
        ''' type, and the blank-description flag. Moving or resizing any Append moves the offset of
        ''' every field after it.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IDataRequestParms.ToString
            Dim theString As New System.Text.StringBuilder(SIZE)

            With theString
                ' District is padded with "0" and the False argument, unlike the space-padded True
                ' fields that follow.
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(WarehouseNo, 2, " "c, True))
                ' FY goes in as it stands, with no padding, so every later offset moves if its
                ' length is not the one the receiver expects.
                .Append(FY)

                ' Exactly ten six-character slots, 60 characters in all, are always written.
                ' StockNumbers must be non-null and hold at least ten elements, or the index
                ' throws.
                For i As Integer = 0 To 9
                    .Append(GetFixedLengthString(StockNumbers(i), 6, " "c, True))
                Next

                ' A zero date becomes eight spaces, the same width as a CCYYMMDD date, so the
                ' fields after it keep their offsets whether or not a date is set.
                If isZeroDate(AdjustmentDateStart) Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(AdjustmentDateStart))
                End If
                If isZeroDate(AdjustmentDateEnd) Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(AdjustmentDateEnd))
                End If
                .Append(GetFixedLengthString(Description, 60, " "c, True))
                .Append(GetFixedLengthString(AuditID, 4, " "c, True))
                If isZeroDate(AuditStartDate) Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(AuditStartDate))
                End If
                If isZeroDate(AuditEndDate) Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(AuditEndDate))
                End If
                .Append(GetFixedLengthString(TransferWH, 2, " "c, True))
                ' This field pads with "B" instead of a space, so a value shorter than one
                ' character comes out as "B".
                .Append(GetFixedLengthString(TransferWHFlag, 1, "B"c, True))
                ' CChar(Space(2)) takes only the first character of the two-space string, so the
                ' pad character here is a single space.
                .Append(GetFixedLengthString(AdjustmentType, 2, CChar(Space(2)), True))
                ' The yes/no flag is the last field written.
                .Append(BooleanToHPYesNo(BlankDescriptionFlag, False))
            End With

            Return theString.ToString
        End Function

        Public Property AdjustmentType() As String
            Get
                Return _adjustmentType
            End Get
            Set(ByVal value As String)
                _adjustmentType = value
            End Set
        End Property

        Public Property BlankDescriptionFlag() As Boolean
            Get
                Return _blankDescriptionFlag
            End Get
            Set(ByVal value As Boolean)
                _blankDescriptionFlag = value
            End Set
        End Property

        ''' <summary>
        ''' The setter keeps the array reference it is given. ToString reads indexes 0 to 9 from it,
        ''' so an array with fewer than ten elements makes ToString fail.
        ''' </summary>
        Public Property StockNumbers() As String()
            Get
                Return _stockNumbers
            End Get
            Set(ByVal value As String())
                _stockNumbers = value
            End Set
        End Property

        Public Property WarehouseNo() As String
            Get
                Return _WarehouseNo
            End Get
            Set(ByVal value As String)
                _WarehouseNo = value
            End Set
        End Property

        Public Property AuditID() As String
            Get
                Return _AuditID
            End Get
            Set(ByVal value As String)
                _AuditID = value
            End Set
        End Property

        Public Property TransferWHFlag() As String
            Get
                Return _transferWHFlag
            End Get
            Set(ByVal value As String)
                _transferWHFlag = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return _Description
            End Get
            Set(ByVal value As String)
                _Description = value
            End Set
        End Property

        Public Property TransferWH() As String
            Get
                Return _transferWH
            End Get
            Set(ByVal value As String)
                _transferWH = value
            End Set
        End Property

        Public Property AdjustmentDateStart() As Date
            Get
                Return _AdjustmentDateStart
            End Get
            Set(ByVal value As Date)
                _AdjustmentDateStart = value
            End Set
        End Property

        Public Property AdjustmentDateEnd() As Date
            Get
                Return _AdjustmentDateEnd
            End Get
            Set(ByVal value As Date)
                _AdjustmentDateEnd = value
            End Set
        End Property

        Public Property AuditStartDate() As Date
            Get
                Return _AuditStartDate
            End Get
            Set(ByVal value As Date)
                _AuditStartDate = value
            End Set
        End Property

        Public Property AuditEndDate() As Date
            Get
                Return _AuditEndDate
            End Get
            Set(ByVal value As Date)
                _AuditEndDate = value
            End Set
        End Property

        ''' <summary>
        ''' Has no setter, so callers cannot change the district that ToString writes first.
        ''' </summary>
        Public ReadOnly Property Dist() As String
            Get
                Return _dist
            End Get
        End Property

        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property

    End Class
#End Region

#End Region

#End Region

End Class
