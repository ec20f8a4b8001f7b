Imports teltanor2.masterfilebroker

Partial Public Class dlgStockLookup
    Inherits Form

    Partial Public Class StockLookupParms
        Implements ICloneable

        ' Lookup values
        Property AddedBy As String
            Get
                ' Each property in this class is a plain pass-through to its backing field, with
                ' no trimming, case change or validation in either direction. Any normalising of
                ' text such as user names is left to the code that writes or reads these values.
                Return _AddedBy
            End Get
            Set(value As String)
                _AddedBy = value
            End Set
        End Property

        Property LastChangedBy As String
            Get
                Return _LastChangedBy
            End Get
            Set(value As String)
                _LastChangedBy = value
            End Set
        End Property

        ''' <summary>
        ''' LastUsedBy is independent of AddedBy and LastChangedBy. Setting one leaves the other two
        ''' as they were, so a lookup can fill any mix of the three.
        ''' </summary>
        Property LastUsedBy As String
            Get
                Return _LastUsedBy
            End Get
            Set(value As String)
                _LastUsedBy = value
            End Set
        End Property

        Property lastPO As String
            Get
                Return _lastPO
            End Get
            Set(value As String)
                _lastPO = value
            End Set
        End Property

        Property LastVendor As String
            Get
                Return _LastVendor
            End Get
            Set(value As String)
                _LastVendor = value
            End Set
        End Property

        Property UOO As String
            Get
                Return _UOO
            End Get
            Set(value As String)
                _UOO = value
            End Set
        End Property

        Property UOI As String
            Get
                Return _UOI
            End Get
            Set(value As String)
                _UOI = value
            End Set
        End Property

        Property Desc As String
            Get
                Return _Desc
            End Get
            Set(value As String)
                _Desc = value
            End Set
        End Property

        ''' <summary>
        ''' AUPFrom and AUPTo are held as text, not numbers, so nothing here checks that either
        ''' parses as a number or that AUPFrom is not above AUPTo. A pair such as "50" and "10" is
        ''' stored exactly as given.
        ''' </summary>
        Property AUPFrom As String
            Get
                Return _AUPFrom
            End Get
            Set(value As String)
                _AUPFrom = value
            End Set
        End Property

        Property AUPTo As String
            Get
                Return _AUPTo
            End Get
            Set(value As String)
                _AUPTo = value
            End Set
        End Property

        ''' <summary>
        ''' CUPFrom and CUPTo follow the same pattern as the AUP pair: two independent strings, with
        ''' any comparison between them left to whoever reads them.
        ''' </summary>
        Property CUPFrom As String
            Get
                Return _CUPFrom
            End Get
            Set(value As String)
                _CUPFrom = value
            End Set
        End Property

        Property CUPTo As String
            Get
                Return _CUPTo
            End Get
            Set(value As String)
                _CUPTo = value
            End Set
        End Property

        ''' <summary>
        ''' The four Search flags are stored separately. Setting one does not clear or imply
        ''' another, so any combination can be held, including all of them False.
        ''' </summary>
        Property SearchShortDesc As Boolean
            Get
                Return _SearchShortDesc
            End Get
            Set(value As Boolean)
                _SearchShortDesc = value
            End Set
        End Property

        Property SearchLongDesc As Boolean
            Get
                Return _SearchLongDesc
            End Get
            Set(value As Boolean)
                _SearchLongDesc = value
            End Set
        End Property

        Property SearchExtDesc As Boolean
            Get
                Return _SearchExtDesc
            End Get
            Set(value As Boolean)
                _SearchExtDesc = value
            End Set
        End Property

        Property SearchAddtlWH As Boolean
            Get
                Return _SearchAddtlWH
            End Get
            Set(value As Boolean)
                _SearchAddtlWH = value
            End Set
        End Property

        ''' <summary>
        ''' The From and To dates are plain values with no link between them. A LastOrderDateFrom
        ''' later than LastOrderDateTo is accepted without complaint.
        ''' </summary>
        Property LastOrderDateFrom As Date
            Get
                Return _LastOrderDateFrom
            End Get
            Set(value As Date)
                _LastOrderDateFrom = value
            End Set
        End Property

        Property LastOrderDateTo As Date
            Get
                Return _LastOrderDateTo
            End Get
            Set(value As Date)
                _LastOrderDateTo = value
            End Set
        End Property

        Property LastReceiptDateFrom As Date
            Get
                Return _LastReceiptDateFrom
            End Get
            Set(value As Date)
                _LastReceiptDateFrom = value
            End Set
        End Property

        Property LastReceiptDateTo As Date
            Get
                Return _LastReceiptDateTo
            End Get
            Set(value As Date)
                _LastReceiptDateTo = value
            End Set
        End Property

        ' Range of stockClasses, stockNo's and locators
        Property StockNoRange() As String(,)
            Get
                ' The getter returns the stored array itself, not a copy. A caller that writes
                ' StockNoRange(i, j) = x changes the range held in this object as well.
                Return _stockNoRange
            End Get
            Set(value As String(,))
                ' The setter keeps the caller's array reference, so later edits the caller makes
                ' to that array show up here too. Passing Nothing stores Nothing.
                _stockNoRange = value
            End Set
        End Property

        ''' <summary>
        ''' The array's shape is not checked. Any String(,) of any bounds, including an empty one,
        ''' is accepted.
        ''' </summary>
        Property StockClassRange() As String(,)
            Get
                Return _stockClassRange
            End Get
            Set(value As String(,))
                _stockClassRange = value
            End Set
        End Property

        Property WHLocatorRange() As String(,)
            Get
                Return _whLocatorRange
            End Get
            Set(value As String(,))
                _whLocatorRange = value
            End Set
        End Property

#Region " ICloneable "

        ''' <summary>
        ''' Return a shallow copy of the class.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' MemberwiseClone copies each field, so the clone gets its own strings, flags and
            ' dates. The three range arrays are still the same array objects, though, so writing
            ' an element of StockNoRange on a copy also changes it in the original. Assign a new
            ' array to keep the two apart.
            Return Me.MemberwiseClone
        End Function

#End Region

    End Class

    ''' <summary>
    ''' The fields follow the Win32 ICONINFO order. A Structure has sequential layout by default, so
    ''' reordering or retyping a field changes the layout a native call would see.
    ''' </summary>
    Public Structure IconInfo
        ''' <summary>
        ''' By default a VB Boolean is marshalled to native code as a four-byte Win32 BOOL, which
        ''' matches the width of this ICONINFO field. True marks an icon and False a cursor.
        ''' </summary>
        Public fIcon As Boolean
        ''' <summary>
        ''' The hotspot values only matter for cursors. For icons, Win32 takes the hotspot as the
        ''' centre and ignores these two fields.
        ''' </summary>
        Public xHotspot As Integer
        Public yHotspot As Integer
        ''' <summary>
        ''' hbmMask and hbmColor are bitmap handles held as IntPtr, so they are pointer-sized in
        ''' both 32-bit and 64-bit processes. For a monochrome icon hbmColor is zero and the mask
        ''' holds both the AND and XOR halves. When GetIconInfo fills these handles, the caller owns
        ''' the bitmaps and must free them with DeleteObject.
        ''' </summary>
        Public hbmMask As IntPtr
        Public hbmColor As IntPtr
    End Structure

    ''' <summary>
    ''' Hands the chosen stock records and the dialog's result back to the caller.
    ''' </summary>
    Public Delegate Sub StockLookupCallback(sender As Object, selectedStockNumbers As MasterfileBroker.STOCKRecord(), dresult As DialogResult)

End Class
