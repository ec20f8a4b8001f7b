' Stand-in for the maker's framework: TELTANORSystem.TELTANORNetBase.GLLookupWrapper and VendorLookupWrapper,
' the GL account and vendor lookup windows. They list the accounts (GLACCOUNT.txt) and vendors (GLDSYS.VENDOR)
' of the server stand-in's data folder; the chosen one is handed back through AccountReturned/VendorReturned,
' which the program polls from a background worker.

Imports StandIns.Server

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>The GL account lookup window.</summary>
    Public Class GLLookupWrapper

        Private Shared _Window As TELTANORLookupForm = Nothing
        Private Shared _AccountReturned As String = ""

        Public Shared Property DATAName As String = ""
        Public Shared Property DontReturnAcct As Boolean = False
        Public Shared Property SessionID As String = ""
        Public Shared Property UserDI As String = ""
        Public Shared Property UserSite As String = ""
        Public Shared Property UserYR As String = ""

        ''' <summary>0 when a lookup can start; 1 while a lookup window is already open.</summary>
        Public Shared Function InitLookup() As Integer
            If _Window IsNot Nothing AndAlso Not _Window.IsDisposed AndAlso _Window.Visible Then Return 1
            Return 0
        End Function

        ''' <summary>The account chosen in the lookup, without its delimiters as the account boxes' FormatAcct takes it ("" until one is chosen).</summary>
        Public Shared ReadOnly Property AccountReturned() As String
            Get
                Return _AccountReturned
            End Get
        End Property

        ''' <summary>Opens the lookup window on the accounts of UserDI/UserYR, positioned at startAccount.</summary>
        Public Shared Sub ShowLookUp(ByVal startAccount As String)
            _AccountReturned = ""
            Dim rows As New List(Of String())
            Dim di As Integer = CInt(Val(UserDI))
            Dim yr As Integer = CInt(Val(UserYR)) Mod 100
            For Each a As GLAccount In GLAccount.All()
                If CInt(Val(a.Dist)) <> di Then Continue For
                If CInt(Val(a.FY)) Mod 100 <> yr Then Continue For
                rows.Add(New String() {a.Account, If(a.IsOpen, "Open", "Closed"), Format(a.Budget, "#,##0.00"), Format(a.Balance, "#,##0.00")})
            Next
            _Window = New TELTANORLookupForm("Account Lookup", New String() {"Account", "Status", "Budget", "Balance"}, rows, startAccount)
            AddHandler _Window.ItemChosen, Sub(key As String)
                                               If Not DontReturnAcct Then _AccountReturned = New String(key.Where(Function(ch) Char.IsLetterOrDigit(ch)).ToArray())
                                           End Sub
            _Window.Show()
        End Sub

    End Class

    ''' <summary>The vendor lookup window.</summary>
    Public Class VendorLookupWrapper

        Private Shared _Window As TELTANORLookupForm = Nothing
        Private Shared _VendorReturned As String = ""

        Public Shared Property DATAName As String = ""
        Public Shared Property DontReturnVendor As Boolean = False
        Public Shared Property SessionID As String = ""
        Public Shared Property UserDI As String = ""
        Public Shared Property UserSite As String = ""
        Public Shared Property UserYR As String = ""
        Public Shared Property VendorMaint As Boolean = False
        Public Shared Property VendorServerPort As Integer = 0

        ''' <summary>0 when a lookup can start; 1 while a lookup window is already open.</summary>
        Public Shared Function InitLookup() As Integer
            If _Window IsNot Nothing AndAlso Not _Window.IsDisposed AndAlso _Window.Visible Then Return 1
            Return 0
        End Function

        ''' <summary>
        ''' The vendor chosen in the lookup: a two-character return code ("00") and the 6-digit vendor
        ''' number; "" until one is chosen.
        ''' </summary>
        Public Shared ReadOnly Property VendorReturned() As String
            Get
                Return _VendorReturned
            End Get
        End Property

        ''' <summary>Opens the lookup window on the vendors of district UserDI.</summary>
        Public Shared Sub ShowLookUp(ByVal startVendor As String)
            _VendorReturned = ""
            Dim rows As New List(Of String())
            Dim di As String = CoreRoutines.GetFixedLengthString(UserDI, 3, "0"c, False)
            Try
                For Each v As Object In QSSXDSProxy.GetMasterfile("GLDSYS.VENDOR", di)
                    rows.Add(New String() {CoreRoutines.GetFixedLengthString(Trim(Rec.Str(v, "No")), 6, "0"c, False), Trim(Rec.Str(v, "Name"))})
                Next
            Catch ex As Exception
                TELTANORGlobal.SetStatusLine("Vendors could not be read: " & ex.Message)
            End Try
            _Window = New TELTANORLookupForm("Vendor Lookup", New String() {"Vendor", "Name"}, rows, startVendor)
            AddHandler _Window.ItemChosen, Sub(key As String)
                                               If Not DontReturnVendor Then _VendorReturned = "00" & key
                                           End Sub
            _Window.Show()
        End Sub

    End Class

    ''' <summary>A lookup window: a filter box, a list of rows and Select/Cancel; Select raises ItemChosen with the first column.</summary>
    Friend Class TELTANORLookupForm
        Inherits Form

        Public Event ItemChosen(ByVal key As String)

        Private ReadOnly _Rows As List(Of String())
        Private ReadOnly txtFilter As New TextBox
        Private ReadOnly lvItems As New ListView
        Private ReadOnly btnSelect As New Button
        Private ReadOnly btnCancel As New Button

        Public Sub New(ByVal title As String, ByVal columns As String(), ByVal rows As List(Of String()), ByVal startText As String)
            _Rows = rows
            Me.Text = title
            Me.ClientSize = New Size(520, 400)
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.MinimizeBox = False
            txtFilter.SetBounds(8, 8, 504, 22)
            txtFilter.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
            lvItems.SetBounds(8, 36, 504, 318)
            lvItems.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Bottom
            lvItems.View = View.Details
            lvItems.FullRowSelect = True
            lvItems.MultiSelect = False
            lvItems.HideSelection = False
            For Each c As String In columns
                lvItems.Columns.Add(c, 120)
            Next
            btnSelect.Text = "&Select"
            btnSelect.SetBounds(352, 364, 75, 26)
            btnSelect.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            btnCancel.Text = "&Cancel"
            btnCancel.SetBounds(437, 364, 75, 26)
            btnCancel.Anchor = AnchorStyles.Right Or AnchorStyles.Bottom
            Me.Controls.AddRange(New Control() {txtFilter, lvItems, btnSelect, btnCancel})
            Me.AcceptButton = btnSelect
            Me.CancelButton = btnCancel
            AddHandler txtFilter.TextChanged, Sub() FillList()
            AddHandler lvItems.DoubleClick, Sub() ChooseSelected()
            AddHandler btnSelect.Click, Sub() ChooseSelected()
            AddHandler btnCancel.Click, Sub() Me.Close()
            FillList()
            SelectStart(startText)
        End Sub

        Private Sub FillList()
            Dim f As String = txtFilter.Text.Trim()
            lvItems.BeginUpdate()
            lvItems.Items.Clear()
            For Each r As String() In _Rows
                If f.Length > 0 AndAlso Not r.Any(Function(c) c IsNot Nothing AndAlso c.IndexOf(f, StringComparison.OrdinalIgnoreCase) >= 0) Then Continue For
                lvItems.Items.Add(New ListViewItem(r))
            Next
            lvItems.EndUpdate()
        End Sub

        Private Sub SelectStart(ByVal startText As String)
            Dim s As String = Trim(If(startText, ""))
            If s.Length = 0 Then Exit Sub
            For Each item As ListViewItem In lvItems.Items
                If item.Text.StartsWith(s, StringComparison.OrdinalIgnoreCase) Then
                    item.Selected = True
                    item.EnsureVisible()
                    Exit For
                End If
            Next
        End Sub

        Private Sub ChooseSelected()
            If lvItems.SelectedItems.Count = 0 Then Exit Sub
            RaiseEvent ItemChosen(lvItems.SelectedItems(0).Text)
            Me.Close()
        End Sub

    End Class

End Namespace
