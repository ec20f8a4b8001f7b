' Holds the stock lookup dialog's shared and per-instance state, its layout constants, a
' bitmap-to-cursor helper and its constructor. Construction builds the designer controls, sets up
' menu icons and status strips, then subscribes to stock change broadcasts raised by the main
' form. Properties carry the caller, callback, current district, fiscal year and record.
' StartUpControl picks the first editable input. Members marked Shared, such as IsVisible,
' CallingForm and the two icons, are common to every instance of the dialog.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.QSSNETControls
Imports TELTANORSystem.TalveVo.MasterfileBroker
Imports TELTANORSystem
Imports TalveVo.Classes
Imports TalveVo.MasterfileBroker.TELTANORSearchWindowBroker

Partial Public Class dlgStockLookup : Inherits System.Windows.Forms.Form

#Region " Utility Methods "
    ' //////////////////////////////////////////////////////////////////////////////////////////
    ' CreateCursor
    ' 
    ' Converts a bitmap to a cursor so it can be used with the Cursor.Current property
    '
    Private Declare Function DestroyIconHandle Lib "user32.dll" Alias "DestroyIcon" (ByVal hIcon As IntPtr) As Boolean
    Private Declare Function DeleteGdiObject Lib "gdi32.dll" Alias "DeleteObject" (ByVal hObject As IntPtr) As Boolean

    ''' <summary>
    ''' Builds an HICON from the bitmap and reads its IconInfo, which hands back mask and colour
    ''' bitmaps owned by the caller. It sets the hotspot and fIcon False so the result is a cursor
    ''' rather than an icon, then creates the cursor. The icon handle and both bitmaps are freed
    ''' afterwards because the new cursor holds its own copies. A hotspot of (0, 0) makes the
    ''' top-left pixel the click point.
    ''' </summary>
    Public Shared Function CreateCursor(ByVal bmp As Bitmap, ByVal xHotSpot As Int32, ByVal yHotSpot As Int32) As Cursor
        Dim tmp As IconInfo = New IconInfo()
        Dim hIcon As IntPtr = bmp.GetHicon()
        GetIconInfo(hIcon, tmp)
        tmp.xHotspot = xHotSpot
        tmp.yHotspot = yHotSpot
        tmp.fIcon = False
        Dim hCursor As IntPtr = CreateIconIndirect(tmp)
        DestroyIconHandle(hIcon)
        DeleteGdiObject(tmp.hbmMask)
        DeleteGdiObject(tmp.hbmColor)
        Return New Cursor(hCursor)
    End Function
#End Region

#Region " Properties and Constants "
    Public Property Caller As Object
    Public Shared Property CallingForm As Form
    Public Property CallbackDelegate As StockLookupCallback
    ''' <summary>
    ''' Loaded once when the class is first used, then shared by all dialogs.
    ''' </summary>
    Shared _imageInspectStock As Bitmap = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap()
    Shared _imageTrackStock As Bitmap = TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap()
    Private Shared firstTimeLoading As Boolean = True

    ''' <summary>
    ''' Readable by anyone, but only this class can change it.
    ''' </summary>
    Public Shared Property [IsVisible]() As Boolean
        Get
            Return _isVisible
        End Get
        Private Set(value As Boolean)
            _isVisible = value
        End Set
    End Property


    ''' <summary>
    ''' Warehouse is preferred over fiscal year; the status combo is the fallback when neither text
    ''' box is editable.
    ''' </summary>
    Public ReadOnly Property StartUpControl() As Control
        Get
            If txtWarehouse.Editable Then
                Return txtWarehouse
            ElseIf txtFY.Editable Then
                Return txtFY
            Else
                Return cmbStatus
            End If
        End Get
    End Property

    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(value As LinkNode)
            _callingNode = value
        End Set
    End Property

    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(value As String)
            _currDist = value
        End Set
    End Property
    ''' <summary>
    ''' Starts from the signed-in user's district; callers can overwrite it through CurrDist.
    ''' </summary>
    Dim _currDist As String = TELTANORClass.UserDiNo

    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(value As String)
            _currFY = value
        End Set
    End Property
    Dim _currFY As String = TELTANORClass.UserYear

    Public Property CurrRecord As MasterfileBroker.STOCKRecord
        Get
            Return _currRecord
        End Get
        Set(value As MasterfileBroker.STOCKRecord)
            _currRecord = value
        End Set
    End Property

    ''' <summary>
    ''' Collapsing sets the upper panel's height to 0. The lower panel then moves from y 490, below
    ''' the 466-high upper panel, up to y 18 to use the freed space.
    ''' </summary>
    Dim _upperPanelNormalSize As New Size(760, 466)
    Dim _upperPanelCollapsedSize As New Size(760, 0)
    Dim _lowerPanelRegularLocation As New Point(14, 490)
    Dim _lowerPanelExpandedLocation As New Point(14, 18)
    Dim lastSiteNo As String = String.Empty
    Dim lastWHNo As String = String.Empty
    Dim lookupParmsDic As New Dictionary(Of String, StockLookupParms)

#End Region

#Region " Constructors "
    Public Sub New()
        InitializeComponent()

        Dock = DockStyle.Fill
        ' Set up the Menu Icons 
        SetUpMenuIcons()
        ' Hookup up Status Strip panel events.
        setUpStatusStrips()
        ' Hookup up broadcast events.
        Try
            ' Removing each handler before adding it keeps this instance from being subscribed
            ' twice to the same main form event.
            RemoveHandler EntryPoint._mainForm.StockActivatedDeactivated, AddressOf OnStockActivatedDeactivated
            RemoveHandler EntryPoint._mainForm.StockIncludeInCatalogChanged, AddressOf OnStockIncludeInCatalogChanged
            RemoveHandler EntryPoint._mainForm.AddDeleteStockSiteRecord, AddressOf OnAddDeleteStockSiteRecord
            RemoveHandler EntryPoint._mainForm.IssueHighLowMaxChanged, AddressOf OnIssueHighLowMaxChanged
            AddHandler EntryPoint._mainForm.StockActivatedDeactivated, AddressOf OnStockActivatedDeactivated
            AddHandler EntryPoint._mainForm.StockIncludeInCatalogChanged, AddressOf OnStockIncludeInCatalogChanged
            AddHandler EntryPoint._mainForm.AddDeleteStockSiteRecord, AddressOf OnAddDeleteStockSiteRecord
            AddHandler EntryPoint._mainForm.IssueHighLowMaxChanged, AddressOf OnIssueHighLowMaxChanged

            ' An exception anywhere in this block is discarded. If the event wiring fails, this
            ' column reorder is skipped as well.
            colCatFlag.DisplayIndex = 6
        Catch ex As Exception
        End Try

    End Sub

#End Region
End Class
