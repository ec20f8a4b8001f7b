' Stand-in for the maker's framework: TELTANORSystem.TELTANORNetBase.HTMLPage, HTMLTemplate, HTMLPageCache and
' HTMLHistory, the pages of the online stock-tracking browser and the history of pages it has shown.

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>One page of server-built HTML, with the template it was built for and a caller's tag.</summary>
    Public Class HTMLPage

        Private ReadOnly _ID As Guid = Guid.NewGuid()

        ''' <summary>The page's HTML text.</summary>
        Public Property Html As String = ""

        ''' <summary>Whatever the caller keeps with the page (the stock record of a tracking page).</summary>
        Public Property Tag As Object = Nothing

        ''' <summary>The template the page was built for, or Nothing.</summary>
        Public Property Template As HTMLTemplate = Nothing

        ''' <summary>The page's identity in the page cache and history.</summary>
        Public ReadOnly Property ID() As Guid
            Get
                Return _ID
            End Get
        End Property

        ''' <summary>The page's unique key.</summary>
        Public ReadOnly Property Key() As String
            Get
                Return _ID.ToString()
            End Get
        End Property

        ''' <summary>True when the page has no HTML.</summary>
        Public ReadOnly Property IsBlankPage() As Boolean
            Get
                Return String.IsNullOrEmpty(Trim(Html))
            End Get
        End Property

    End Class

    ''' <summary>
    ''' The template of a kind of tracking page, named by the transaction code of the hyperlink that opens
    ''' it (STKTRK for the tracking page itself). Transaction detail pages can also be put out as a grid.
    ''' </summary>
    Public Class HTMLTemplate

        Private Shared ReadOnly _Templates As New Dictionary(Of String, HTMLTemplate)(StringComparer.OrdinalIgnoreCase)

        Private ReadOnly _TRXCode As String

        Private Sub New(ByVal trxCode As String)
            _TRXCode = trxCode
        End Sub

        ''' <summary>The template of a transaction code; Nothing for a blank code.</summary>
        Public Shared Function GetHTMLTemplateFromHyperlinkTRXCode(ByVal trxCode As String) As HTMLTemplate
            Dim code As String = Trim(If(trxCode, ""))
            If code.Length = 0 Then Return Nothing
            SyncLock _Templates
                Dim t As HTMLTemplate = Nothing
                If Not _Templates.TryGetValue(code, t) Then
                    t = New HTMLTemplate(code.ToUpperInvariant())
                    _Templates.Add(code, t)
                End If
                Return t
            End SyncLock
        End Function

        ''' <summary>Whether pages of this template can be put out as a grid (transaction details can).</summary>
        Public ReadOnly Property GridFlag() As Boolean
            Get
                Return _TRXCode <> "STKTRK"
            End Get
        End Property

        ''' <summary>The name of the grid layout of this template.</summary>
        Public ReadOnly Property GridTemplateName() As String
            Get
                Return _TRXCode & "GRID"
            End Get
        End Property

    End Class

    ''' <summary>Pages kept by their identity.</summary>
    Public Class HTMLPageCache

        Private ReadOnly _Pages As New Dictionary(Of Guid, HTMLPage)

        Public Sub Add(ByVal page As HTMLPage)
            If page Is Nothing Then Exit Sub
            _Pages(page.ID) = page
        End Sub

        Public Sub Remove(ByVal id As Guid)
            _Pages.Remove(id)
        End Sub

        ''' <summary>The page of that identity, or Nothing.</summary>
        Public Function GetItemFromGUId(ByVal id As Guid) As HTMLPage
            Dim p As HTMLPage = Nothing
            _Pages.TryGetValue(id, p)
            Return p
        End Function

    End Class

    ''' <summary>
    ''' The pages a browser window has shown, oldest first, and which one is displayed. Pages are kept in a
    ''' page cache; the first/previous/next/last moves change the displayed index.
    ''' </summary>
    Public Class HTMLHistory

        Public Event HistoryChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event HistoryCleared(ByVal sender As Object, ByVal e As EventArgs)
        Public Event PageAddedToHistory(ByVal sender As Object, ByVal page As HTMLPage)

        Private ReadOnly _Cache As HTMLPageCache
        Private ReadOnly _Order As New List(Of Guid)
        Private ReadOnly _DisplayTable As New Dictionary(Of Guid, HTMLPage)
        Private _DisplayIndex As Integer = -1

        Public Sub New(ByVal cache As HTMLPageCache)
            _Cache = If(cache, New HTMLPageCache)
        End Sub

        ''' <summary>
        ''' Set by the browser on a move that adds no page (first/previous/next/last, close): the move has
        ''' set the displayed index itself. The next page added is displayed all the same (the flag drops).
        ''' </summary>
        Public Property DontResetDisplayIndex As Boolean = False

        Public ReadOnly Property PageCount() As Integer
            Get
                Return _Order.Count
            End Get
        End Property

        ''' <summary>The zero-based index of the displayed page, oldest first.</summary>
        Public ReadOnly Property DisplayIndex() As Integer
            Get
                Return _DisplayIndex
            End Get
        End Property

        ''' <summary>The pages' identities, the newest on top.</summary>
        Public ReadOnly Property PageStack() As Stack(Of Guid)
            Get
                Return New Stack(Of Guid)(_Order)
            End Get
        End Property

        ''' <summary>Adds a page on top of the history (once) and returns the page to display.</summary>
        Public Function AddToStack(ByVal page As HTMLPage) As HTMLPage
            If page Is Nothing Then Return Nothing
            _Cache.Add(page)
            Dim idx As Integer = _Order.IndexOf(page.ID)
            If idx < 0 Then
                _Order.Add(page.ID)
                idx = _Order.Count - 1
            End If
            DontResetDisplayIndex = False
            _DisplayIndex = idx
            RaiseEvent PageAddedToHistory(Me, page)
            RaiseEvent HistoryChanged(Me, EventArgs.Empty)
            Return page
        End Function

        ''' <summary>Remembers that a page has been shown in the browser.</summary>
        Public Sub AddToDisplayTableDictionary(ByVal page As HTMLPage)
            If page Is Nothing Then Exit Sub
            _DisplayTable(page.ID) = page
            Dim idx As Integer = _Order.IndexOf(page.ID)
            If idx >= 0 Then _DisplayIndex = idx
        End Sub

        ''' <summary>The page at a zero-based index (oldest first), or Nothing.</summary>
        Public Function GetPage(ByVal index As Integer) As HTMLPage
            If index < 0 OrElse index >= _Order.Count Then Return Nothing
            _DisplayIndex = index
            Return _Cache.GetItemFromGUId(_Order(index))
        End Function

        Public Function GetFirstPage(ByVal current As HTMLPage) As HTMLPage
            Return GetPage(0)
        End Function

        Public Function GetLastPage(ByVal current As HTMLPage) As HTMLPage
            Return GetPage(_Order.Count - 1)
        End Function

        Public Function GetPreviousPage(ByVal current As HTMLPage) As HTMLPage
            Dim idx As Integer = IndexOf(current)
            If idx <= 0 Then Return Nothing
            Return GetPage(idx - 1)
        End Function

        Public Function GetNextPage(ByVal current As HTMLPage) As HTMLPage
            Dim idx As Integer = IndexOf(current)
            If idx < 0 OrElse idx >= _Order.Count - 1 Then Return Nothing
            Return GetPage(idx + 1)
        End Function

        ''' <summary>
        ''' Takes the current page out of the history and returns the page to show instead (the one
        ''' before it, else the one after it), or Nothing when none is left.
        ''' </summary>
        Public Function RemoveCurrentPageFromStackAndGetPageToDisplay(ByVal current As HTMLPage) As HTMLPage
            Dim idx As Integer = IndexOf(current)
            If idx < 0 Then Return Nothing
            _Order.RemoveAt(idx)
            _DisplayTable.Remove(current.ID)
            _Cache.Remove(current.ID)
            If _Order.Count = 0 Then
                _DisplayIndex = -1
                RaiseEvent HistoryCleared(Me, EventArgs.Empty)
                Return Nothing
            End If
            RaiseEvent HistoryChanged(Me, EventArgs.Empty)
            Return GetPage(Math.Max(0, idx - 1))
        End Function

        Private Function IndexOf(ByVal page As HTMLPage) As Integer
            If page Is Nothing Then Return _DisplayIndex
            Return _Order.IndexOf(page.ID)
        End Function

    End Class

End Namespace
