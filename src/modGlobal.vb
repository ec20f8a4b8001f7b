' Shared session state and helper routines for the application's forms live here. Module-level
' fields hold the current warehouse, fiscal year, site and district selections, user settings, a
' record-copy buffer and a most-recently-used account list, and any form may read or write them.
' The converters turn fixed-width text fields into .NET values and back: Y/N flags, sex codes,
' MMDDYY and CCYYMMDD dates, hhmmss time integers and zero-padded numbers. isZeroDate treats
' several sentinel dates as empty. Control helpers walk a form's control tree through
' getAllControlsOnContainer, whose Static list is rebuilt on each reset call, to clear pickers,
' text boxes and combo boxes or to collect menu items. Account helpers configure account controls
' from a district layout and keep the MRU list newest-first, notifying other open maintenance
' forms when it changes.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports TELTANORSystem.SyntaxHighlight.Common
Imports TELTANORSystem.enumerations
Imports System.ServiceModel
Imports TELTANORSystem.Databases.XRF
Imports TELTANORSystem.GUI.Common.UserManagement
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
Imports System.ComponentModel
Imports System.Reflection
Imports System.Text
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Controls.SharedClasses

Module modGlobal

    Friend ClearSettingsOnExit As Boolean


    'added var to handle stopping of search for gridview searchers
    Friend __StopSearching As Boolean = False

    'Add the new setting to Stores to allow a user to choose which way the quantity is displayed
    Friend __IsQDBI As Boolean = False
    Friend __IsOBRILOR As Boolean = False
    ''' <summary>
    ''' Most-recently-used account list shared by every account control.
    ''' AddAccountToAccountClassCombo keeps it newest first with no duplicate formatted accounts.
    ''' InitialLoadOfAccountClass and LoadGridAccountClass copy it into a control.
    ''' </summary>
    Public __mruAccounts As List(Of String) = New List(Of String)


    'Increase the size of the decimal field
    Friend __DecPrec As Integer = 0


    Friend __GlobalSecFlagResolved As Boolean = False

    Public Const __C_SAVE_CHANGES_MSG As String = "The data on this form has been changed." & vbCrLf & "Do you wish to return and save your changes?"

#Region " Security Globals "

    Friend __GlobalSecurityFlag As String

#End Region ' Security Globals

    'if user change this setting we will replace the reference on the focused cell
    Friend __SettingsAdjustMentReplacementDropdownIdx As Integer
    'Sorting Settings
    Friend __SettingsBatchReceiptsSortingDropdownIdx As Integer


#Region " Generic Copy of Record Globals "

    Friend __CopyIssueRecord As MasterfileBroker.ISSUERecord
    ''' <summary>
    ''' Declared without bounds, so this array stays Nothing until a ReDim or an assignment gives it
    ''' a size.
    ''' </summary>
    Friend __CopyItemsSelected() As Boolean

    Friend __MakeACopy As Boolean

#End Region ' Generic Copy of Record Globals


#Region " GLDSYS Globals "

    Friend objDistrict As TELTANORSystem.Databases.GLDSYS.DISTRICT

#End Region ' GLDSYS Globals

    Friend lngReturnStat As Long

    ' block XDS calls if the query is running
    Friend __XDSBusy As Boolean

    Friend strStatusMessage As String

#Region " Program Globals "

    ''' <summary>
    ''' The values are implicit, from Inspect = 0 through Search = 4, and _Mode starts at Inspect.
    ''' </summary>
    Public Enum Program_Modes
        Inspect
        ChangeRecord
        Add
        Delete
        Search
    End Enum ' Program_Modes

    ''' <summary>
    ''' Assigning Nothing to a DateTime gives DateTime.MinValue, which isZeroDate treats as an empty
    ''' date.
    ''' </summary>
    Friend __GlobalSoftwareDate As DateTime = Nothing

    ''' <summary>
    ''' Each current selection starts as Nothing and is paired with a string-keyed dictionary of
    ''' records. The dictionaries are created when the module loads, so lookups on them never meet
    ''' Nothing.
    ''' </summary>
    Friend __GlobalWarehouse As MasterfileBroker.WAREHOUSERecord = Nothing
    Friend __GlobalAccessibleWarehousesDictionary As New Dictionary(Of String, MasterfileBroker.WAREHOUSERecord)

    Friend __GlobalFY As MasterfileBroker.FiscalYear = Nothing
    Friend __GlobalAccessibleFYDictionary As New Dictionary(Of String, MasterfileBroker.FiscalYear)

    Friend __GlobalSite As MasterfileBroker.SITERecord = Nothing
    Friend __GlobalAccessibleSitesDictionary As New Dictionary(Of String, MasterfileBroker.SITERecord)

    Friend __GlobalDistrict As GlobalServerCalls.GLDSYSDistrict = Nothing

#End Region ' Program Globals

#Region " Global Constants "

    Friend Const MAX_EMPLOYEES As Integer = 5

#End Region ' Global Constants


#Region " Global Settings Variables "

    Friend __SettingsClearSearchResultsWhenAddScreenIsLaunched As Boolean = True
    Friend __SettingsOnlineTrackingTransactions As String = Nothing
    Friend __SettingsAutoLaunchReceiptSummaryScreen As Boolean = True
    Public __SettingsOnlineTrackingSiteSelection As Integer = 0
    Public __SettingsOnlineTrackingFYProcessing As Integer = 1
    Public __SettingsOnlineTrackingSorting As Integer = 0
    Public __SettingsOnlineTrackingPageSize As Integer = 0
    Public __SettingsOnlineTrackingSitesString As String = String.Empty


    Friend __SettingsCreditsGridDisplayIndexOrder As String = Nothing
    Friend __SettingsBatchCreditsGridDisplayIndexOrder As String = Nothing
    Friend __SettingsAutoCopyDefaultAccount As Boolean = True


    Friend __SettingsISUPDTInstaprintSettings As frmMasterfileMaintenanceFormBase.InstaprintSettings = frmMasterfileMaintenanceFormBase.InstaprintSettings.NeverInstaprint

#End Region

#Region " TELTANOR client type "

    Friend __globalPreset As New ProcessPreset
    Friend __globalPresetSystem As String = "ST"

#End Region ' TELTANOR Client type

#Region " Common Dataset definitions "

    Friend _dsMasterFiles As New DataSet("MasterFiles")
    ''' <summary>
    ''' Field initializers run in declaration order, so the dataset exists when this table is
    ''' created and attached. _dtM_Field_Master and _dsMasterFiles.Tables("M_Field_Master") are the
    ''' same object.
    ''' </summary>
    Friend _dtM_Field_Master As DataTable = _dsMasterFiles.Tables.Add("M_Field_Master")

#End Region ' Common Dataset definitions

#Region " Routines "

    ''' <summary>
    ''' The layout mirrors the Win32 ICONINFO structure passed by reference to GetIconInfo and
    ''' CreateIconIndirect. fIcon False makes CreateIconIndirect build a cursor that honours the two
    ''' hotspot fields.
    ''' </summary>
    Public Structure IconInfo
        Public fIcon As Boolean
        Public xHotspot As Integer
        Public yHotspot As Integer
        Public hbmMask As IntPtr
        Public hbmColor As IntPtr
    End Structure ' IconInfo

    ''' <summary>
    ''' These Declare statements bind user32 and gdi32 exports. DestroyIcon and DeleteObject are
    ''' private and are used only to release handles created in this module.
    ''' </summary>
    Public Declare Function CreateIconIndirect Lib "user32" Alias "CreateIconIndirect" (ByRef icon As IconInfo) As IntPtr
    Public Declare Function GetIconInfo Lib "user32" Alias "GetIconInfo" (ByVal hIcon As IntPtr, ByRef piconinfo As IconInfo) As Boolean
    Private Declare Function DestroyIcon Lib "user32" Alias "DestroyIcon" (ByVal hIcon As IntPtr) As Boolean
    Private Declare Function DeleteObject Lib "gdi32" Alias "DeleteObject" (ByVal hObject As IntPtr) As Boolean

    ' Handle of the cursor ChangeCursor last created, destroyed when the next one replaces it.
    Private _changeCursorHandle As IntPtr = IntPtr.Zero

    ''' <summary>
    ''' Turns a bitmap into a cursor with the given hotspot. It goes through a temporary icon,
    ''' because Bitmap.GetHicon produces an icon rather than a cursor.
    ''' </summary>
    Public Function CreateCursor(ByVal bmp As Bitmap, ByVal xHotSpot As Integer, ByVal yHotSpot As Integer) As System.Windows.Forms.Cursor
        Dim iinfo As New IconInfo
        Dim hIcon As IntPtr = bmp.GetHicon
        ' GetIconInfo fills hbmMask and hbmColor with bitmap handles that the caller must release,
        ' which the DeleteObject calls below do.
        GetIconInfo(hIcon, iinfo)
        iinfo.xHotspot = xHotSpot
        iinfo.yHotspot = yHotSpot
        iinfo.fIcon = False
        ' CreateIconIndirect copies the bitmaps into a new cursor, so the temporary icon and both
        ' bitmaps can be released straight after.
        Dim hCursor As IntPtr = CreateIconIndirect(iinfo)
        DestroyIcon(hIcon)
        DeleteObject(iinfo.hbmMask)
        DeleteObject(iinfo.hbmColor)
        ' The Cursor wraps hCursor. ChangeCursor records this handle so it can destroy it once a
        ' newer cursor replaces it.
        Return New Cursor(hCursor)
    End Function ' CreateCursor

    ''' <summary>
    ''' Shows msg in the main form's status area. Any exception, such as a missing main form, is
    ''' swallowed, so a status update never interrupts the caller.
    ''' </summary>
    Public Sub DisplayStatusInMainForm(ByVal sender As Object, ByVal e As EventArgs, ByVal msg As String)
        Try
            EntryPoint._mainForm.DisplayStatus(msg)
            ' DoEvents processes pending messages so the new status text is painted before the
            ' caller continues with long work.
            Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub ' DisplayStatusInMainForm

    Friend Function GetGLDSYSDistrictObject(ByVal distNumber As String, ByVal FY As String) As GlobalServerCalls.GLDSYSDistrict
        ' Fetches the district for the given number and fiscal year through the shared socket
        ' proxy held by EntryPoint. Nothing is cached here.
        Return GlobalServerCalls.GetGLDSYSDistrict(EntryPoint._MySocketProxy, distNumber, FY)
    End Function ' GetGLDSYSDistrictObject

    Friend Function ShowStopWatch(ByVal SW As Stopwatch, Optional ByVal Precision As Integer = 4) As String
        Dim elapsedMs As Integer = CInt(SW.ElapsedMilliseconds)
        Dim result As String = ""
        Try
            ' Any precision outside 0 to 4 falls back to 4.
            If Precision < 0 Or Precision > 4 Then
                Precision = 4
            End If
            ' The inner Format builds the specifier, so precision 2 gives "{0:F2}". 1234 ms then
            ' shows as " (SW:1.23) ", with the decimal separator of the current culture and spaces
            ' on both sides for appending to a message.
            result = " (SW:" & String.Format("{0:F" & String.Format("{0:0}", Precision) & "}", elapsedMs / 1000) & ") "
        Catch ex As Exception
            result = ""
        End Try
        Return result
    End Function ' ShowStopWatch

    ''' <summary>
    ''' Inserts dashes after the third and fifth characters, so "123456789" gives "123-45-6789". Mid
    ''' returns shorter pieces for short input, so "1234" gives "123-4-".
    ''' </summary>
    Friend Function FormatSSN(ByVal ssn As String) As String
        If ssn Is Nothing Then
            Return Nothing
        End If
        Dim sb As New StringBuilder
        sb.Append(Mid(ssn, 1, 3))
        sb.Append("-")
        sb.Append(Mid(ssn, 4, 2))
        sb.Append("-")
        sb.Append(Mid(ssn, 6, 4))
        Return sb.ToString()
    End Function ' FormatSSN

    ''' <summary>
    ''' Reverses FormatSSN by taking characters 1-3, 5-6 and 8-11, so "123-45-6789" gives
    ''' "123456789". Whatever sits at positions 4 and 7 is dropped.
    ''' </summary>
    Friend Function UnformatSSN(ByVal formattedValue As String) As String
        If formattedValue Is Nothing Then
            Return Nothing
        End If
        Dim sb As New StringBuilder
        Dim result As String = Nothing
        Try
            With sb
                .Append(Mid(formattedValue, 1, 3))
                .Append(Mid(formattedValue, 5, 2))
                .Append(Mid(formattedValue, 8, 4))
            End With
            result = sb.ToString()
        Catch ex As Exception
            result = Nothing
        End Try
        Return result
    End Function ' UnformatSSN

    Friend Function getFullYear(ByVal value As String) As String
        If String.IsNullOrEmpty(Trim(value)) Then
            Return Nothing
        End If
        If Not IsNumeric(value) Then
            Return Nothing
        End If
        ' With four or more characters the first four are returned as they stand, so "20231" gives
        ' "2023".
        If value.Length >= 4 Then
            Return value.Substring(0, 4)
        End If
        Try
            Dim yr As Integer = CInt(value)
            ' Two-digit years pivot at 50: "75" gives "1975" and "49" gives "2049".
            If yr > 49 Then
                Return "19" & value
            End If
            ' A single-digit year is zero-padded to two places before the century is prefixed. "5"
            ' and "05" both reach here as 5 and give "2005".
            If yr < 10 Then
                value = GetFormattedNumericValue(yr, 0, 2, False)
            End If
            Return "20" & value
        Catch ex As Exception
            Return Nothing
        End Try
    End Function ' getFullYear

    Friend Function getFullYear(ByVal value As Integer) As String
        Return getFullYear(CStr(value))
    End Function ' getFullYear

    ''' <summary>
    ''' The year arithmetic runs on the four-digit form from getFullYear. Both "23" and 2023 give
    ''' "2024", and GetPreviousYear("23") gives "2022".
    ''' </summary>
    Public Function GetNextYear(ByVal fy As String) As String
        Return CStr(CInt(getFullYear(fy)) + 1)
    End Function ' GetNextYear

    Public Function GetNextYear(ByVal fy As Integer) As String
        Return GetNextYear(CStr(fy))
    End Function ' GetNextYear

    Public Function GetPreviousYear(ByVal fy As String) As String
        Return CStr(CInt(getFullYear(fy)) - 1)
    End Function ' GetPreviousYear

    Public Function GetPreviousYear(ByVal fy As Integer) As String
        Return GetPreviousYear(CStr(fy))
    End Function ' GetPreviousYear

    ''' <summary>
    ''' GetFutureYear and GetPastYear add or subtract gap after the same expansion, so
    ''' GetPastYear("05", 3) gives "2002".
    ''' </summary>
    Public Function GetFutureYear(ByVal fy As String, ByVal gap As Integer) As String
        Return CStr(CInt(getFullYear(fy)) + gap)
    End Function ' GetFutureYear

    Public Function GetFutureYear(ByVal fy As Integer, ByVal gap As Integer) As String
        Return GetFutureYear(CStr(fy), gap)
    End Function ' GetFutureYear

    Public Function GetPastYear(ByVal fy As String, ByVal gap As Integer) As String
        Return CStr(CInt(getFullYear(fy)) - gap)
    End Function ' GetPastYear

    Public Function GetPastYear(ByVal fy As Integer, ByVal gap As Integer) As String
        Return GetPastYear(CStr(fy), gap)
    End Function ' GetPastYear

    ''' <summary>
    ''' Round-trips the text through an integer to strip leading zeros, so "007" gives "7". The "#0"
    ''' pattern keeps a single digit for zero. Text that CInt rejects returns Nothing.
    ''' </summary>
    Friend Function ProcessSiteNumber(ByVal value As String) As String
        Try
            Return Format(CInt(value), "#0")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function ' ProcessSiteNumber

    ''' <summary>
    ''' Draws the stock item's short description, or "Stock item" when skItem is Nothing, as a bold
    ''' text image and makes it the current cursor. A deactivated item is drawn in red with "
    ''' (Deactivated)" appended.
    ''' </summary>
    Public Sub ChangeCursor(ByVal skItem As MasterfileBroker.STOCKRecord)
        Dim textSize As SizeF
        Dim cursorText As String = "Stock item"
        Dim textBrush As Brush = Brushes.Black
        If skItem IsNot Nothing Then
            cursorText = Trim(skItem.ShortDesc)
            If skItem.Deactivated Then
                textBrush = Brushes.Red
                cursorText &= " (Deactivated)"
            End If
        End If
        Dim textFont As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Bold)
        ' A 1x1 bitmap exists only to supply a Graphics for MeasureString, so that the real bitmap
        ' can be sized to fit the text.
        Using measureBmp As New Bitmap(1, 1), measureGraphics As Graphics = Graphics.FromImage(measureBmp)
            textSize = measureGraphics.MeasureString(cursorText, textFont)
        End Using
        ' Rounding both dimensions up keeps fractional pixels of the text from being clipped.
        Dim bmp As New Bitmap(CInt(Math.Ceiling(textSize.Width)), CInt(Math.Ceiling(textSize.Height)))
        Using drawGraphics As Graphics = Graphics.FromImage(bmp)
            drawGraphics.DrawString(cursorText, textFont, textBrush, 0, 0)
        End Using
        ' Hotspot 0,0 puts the click point at the top-left corner of the text image.
        Dim newCursor As Cursor = CreateCursor(bmp, 0, 0)
        Cursor.Current = newCursor
        ' The new cursor is already current before the previous handle is destroyed, so the handle
        ' destroyed here is never the one on screen. The new handle is then kept for the next
        ' call.
        If _changeCursorHandle <> IntPtr.Zero Then
            DestroyIcon(_changeCursorHandle)
        End If
        _changeCursorHandle = newCursor.Handle
        ' CreateCursor has already copied the image into the cursor, so the bitmap and the font
        ' can be disposed.
        bmp.Dispose()
        textFont.Dispose()
    End Sub ' ChangeCursor

    ''' <summary>
    ''' Rewrites the form caption with the current warehouse description. Nothing happens while no
    ''' warehouse is selected or theForm is Nothing, and errors are swallowed. In dev mode
    ''' "(DevMode)" is appended to leftText with no space between them.
    ''' </summary>
    Public Sub OnFormResized(ByVal theForm As Form, ByVal leftText As String, ByVal sender As Object, ByVal e As EventArgs)
        Try
            If __GlobalWarehouse Is Nothing Then
                Return
            End If
            If theForm Is Nothing Then
                Return
            End If
            If Not CoreRoutines.IsDevMode() Then
                CoreRoutines.SetupFormCaption(theForm, leftText, __GlobalWarehouse.DisplayDesc, "TELTANOR/OASIS")
            Else
                CoreRoutines.SetupFormCaption(theForm, leftText & "(DevMode)", __GlobalWarehouse.DisplayDesc, "TELTANOR/OASIS")
            End If
        Catch ex As Exception

        End Try
    End Sub ' OnFormResized

    Public Function ExtractNumericAmountFromDollarAmount(ByVal dollarAmt As String) As Double
        If String.IsNullOrEmpty(Trim(dollarAmt)) Then
            Return 0
        End If
        Dim amount As Double = 0
        ' Only a dollar sign in the very first character is removed. The text is not trimmed
        ' first, so " $5" keeps its sign and fails to parse.
        If dollarAmt.Substring(0, 1) = "$" Then
            dollarAmt = dollarAmt.Substring(1)
        End If
        ' TryParse uses the current culture and leaves amount at 0 on failure. "$1,234.50" gives
        ' 1234.5 and "$abc" gives 0.
        Double.TryParse(dollarAmt, amount)
        Return amount
    End Function ' ExtractNumericAmountFromDollarAmount

    Public Sub LaunchReport()
        ' Starts the report menu program minimized with focus and returns without waiting for it.
        ' The port argument is "29", then one digit, then "28": Str adds a leading space that Trim
        ' removes, and Mid takes the third digit, so port 12345 yields PORT=29328.
        Shell(TELTANORGlobal.TELTANORPathEXE & "\qsscontrolcenter\qssjobmenu.exe PORT=29" & Mid(Trim(Str(TELTANORClass.Port)), 3, 1) & "28, SID=" & TELTANORClass.SessionID & ", MENUGROUP=FINRGLR, LEVEL=2, TITLE= Finance Reports ", AppWinStyle.MinimizedFocus, False, -1)
    End Sub ' LaunchReport

    ''' <summary>
    ''' A fiscal year runs from July 1 of the prior year through June 30 of the named year, so "24"
    ''' covers 7/1/2023 to 6/30/2024 inclusive. Blank or non-numeric years, and zero dates, return
    ''' False.
    ''' </summary>
    Public Function IsDateInFiscalYear(ByVal year As String, ByVal d As DateTime) As Boolean
        If String.IsNullOrEmpty(Trim(year)) Then
            Return False
        End If
        If Not IsNumeric(year) Then
            Return False
        End If
        If isZeroDate(d) Then
            Return False
        End If
        year = getFullYear(year)
        Dim endYear As Integer = CInt(year)
        Dim startYear As Integer = CInt(CDbl(year) - 1)
        Dim fyStart As New DateTime(startYear, 7, 1)
        ' fyEnd is midnight at the start of June 30, so a June 30 value with a later time of day
        ' falls outside the range.
        Dim fyEnd As New DateTime(endYear, 6, 30)
        Return d >= fyStart And d <= fyEnd
    End Function ' IsDateInFiscalYear

    ''' <summary>
    ''' Returns the start at index 0 and the end at index 1, using the same July-June rule as
    ''' IsDateInFiscalYear. Blank or non-numeric input gives Nothing.
    ''' </summary>
    Public Function GetFiscalYearDates(ByVal year As String) As DateTime()
        If String.IsNullOrEmpty(Trim(year)) Then
            Return Nothing
        End If
        If Not IsNumeric(year) Then
            Return Nothing
        End If
        year = getFullYear(year)
        Dim endYear As Integer = CInt(year)
        Dim startYear As Integer = CInt(CDbl(year) - 1)
        Dim fyStart As New DateTime(startYear, 7, 1)
        Dim fyEnd As New DateTime(endYear, 6, 30)
        Return New DateTime() {fyStart, fyEnd}
    End Function ' GetFiscalYearDates

    ''' <summary>
    ''' Indexing the Nothing that invalid input produces throws, and the catch leaves the result at
    ''' DateTime.MinValue, which isZeroDate treats as empty. GetLastDateOfFY behaves the same way.
    ''' </summary>
    Public Function GetFirstDateOfFY(ByVal fy As String) As DateTime
        Dim result As DateTime = DateTime.MinValue
        Try
            result = GetFiscalYearDates(fy)(0)
        Catch ex As Exception

        End Try
        Return result
    End Function ' GetFirstDateOfFY

    Public Function GetLastDateOfFY(ByVal fy As String) As DateTime
        Dim result As DateTime = DateTime.MinValue
        Try
            result = GetFiscalYearDates(fy)(1)
        Catch ex As Exception

        End Try
        Return result
    End Function ' GetLastDateOfFY

    Public Sub PrintForm(ByVal theForm As Form)
        TELTANORFormPrinter.PrintForm(theForm, True, True)
    End Sub ' PrintForm

    ''' <summary>
    ''' Y, YES, T and TRUE in any case give True. Anything else gives False, including Nothing,
    ''' empty text and padded text such as "Y ", because the value is not trimmed.
    ''' </summary>
    Public Function HPYesNoToBoolean(ByVal YesNo As String) As Boolean
        If YesNo Is Nothing Then
            Return False
        End If
        Dim answer As String = UCase(YesNo)
        If answer = "Y" Or answer = "YES" Or answer = "T" Or answer = "TRUE" Then
            Return True
        Else
            Return False
        End If
    End Function ' HPYesNoToBoolean

    ''' <summary>
    ''' Blank or whitespace-only input returns defaultResponse instead of False. Any other value
    ''' gets the same case-insensitive Y/YES/T/TRUE test.
    ''' </summary>
    Public Function HPYesNoToBoolean(ByVal YesNo As String, ByVal defaultResponse As Boolean) As Boolean
        If String.IsNullOrEmpty(Trim(YesNo)) Then
            Return defaultResponse
        End If
        Dim answer As String = UCase(YesNo)
        If answer = "Y" Or answer = "YES" Or answer = "T" Or answer = "TRUE" Then
            Return True
        Else
            Return False
        End If
    End Function ' HPYesNoToBoolean

    ''' <summary>
    ''' True gives "Y". False gives "N", or a single space when useSpaceForFalse is set, so the
    ''' result is always one character wide.
    ''' </summary>
    Public Function BooleanToHPYesNo(ByVal b As Boolean, Optional ByVal useSpaceForFalse As Boolean = False) As String
        If b Then
            Return "Y"
        ElseIf useSpaceForFalse Then
            Return Space(1)
        Else
            Return "N"
        End If
    End Function ' BooleanToHPYesNo

    Public Function Integer2String(ByVal theInt As Integer) As String
        Return CStr(theInt)
    End Function ' Integer2String

    ''' <summary>
    ''' Case-insensitive "M" or "MALE" maps to Male and "F" or "FEMALE" to Female. Anything else,
    ''' Nothing included, gives Unknown.
    ''' </summary>
    Public Function HPSexToGenderInfo(ByVal HPSex As String) As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO
        Dim gender As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.Unknown
        If HPSex Is Nothing Then
            Return gender
        End If
        Dim sexCode As String = UCase(HPSex)
        If sexCode = "M" Or sexCode = "MALE" Then
            gender = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.Male
        ElseIf sexCode = "F" Or sexCode = "FEMALE" Then
            gender = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.Female
        End If
        Return gender
    End Function ' HPSexToGenderInfo

    ''' <summary>
    ''' Inverse of HPSexToGenderInfo. Unknown or any other value becomes a single space, so the
    ''' result is always one character.
    ''' </summary>
    Public Function GenderInfoToHPSex(ByVal GI As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO) As String
        If GI = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.Female Then
            Return "F"
        ElseIf GI = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.GENDERINFO.Male Then
            Return "M"
        Else
            Return Space(1)
        End If
    End Function ' GenderInfoToHPSex

    ''' <summary>
    ''' Non-numeric text, and numeric text under four characters, is returned unchanged.
    ''' </summary>
    Friend Function FormatTimeString(ByVal sTime As String) As String
        If Not IsNumeric(sTime) Then
            Return sTime
        ElseIf sTime.Length >= 8 Then
            Return Mid(sTime, 1, 2) & ":" & Mid(sTime, 3, 2) & ":" & Mid(sTime, 5, 2) & "." & Mid(sTime, 7)
        ElseIf sTime.Length >= 6 Then
            Return Mid(sTime, 1, 2) & ":" & Mid(sTime, 3, 2) & ":" & Mid(sTime, 5, 2)
        ElseIf sTime.Length >= 4 Then
            Return Mid(sTime, 1, 2) & ":" & Mid(sTime, 3, 2)
        Else
            Return sTime
        End If
    End Function ' FormatTimeString

    Friend Function MakeTime(ByVal intTime As Integer) As String
        Try
            ' The value is zero-padded to eight digits and only the first six (hhmmss) are kept,
            ' so 13052299 gives "130522".
            Dim timeDigits As String = String.Format("{0:00000000}", intTime).ToString().PadRight(6).Substring(0, 6)
            Dim hh As String = "01"
            Dim mm As String = "01"
            Dim ss As String = "01"
            hh = Mid(timeDigits, 1, 2)
            mm = Mid(timeDigits, 3, 2)
            ss = Mid(timeDigits, 5, 2)
            ' Comparing as text works for non-negative input because each part is exactly two
            ' digits. An hour of "00" falls below "01" and becomes "01", so 93000, padded to
            ' "00093000", gives "01:09:30".
            If hh < "01" Or hh > "23" Then
                hh = "01"
            End If
            If mm < "00" Or mm > "59" Then
                mm = "00"
            End If
            If ss < "00" Or ss > "59" Then
                ss = "00"
            End If
            ' The CDate round trip normalises the result to HH:mm:ss. Any failure returns a single
            ' space.
            Return Format(CDate(hh & ":" & mm & ":" & ss), "HH:mm:ss")
        Catch ex As Exception
            Return " "
        End Try
    End Function ' MakeTime

    ''' <summary>
    ''' A row still inside an edit has a Proposed version. EndEdit moves the proposed values into
    ''' Current, so RowState and GetChanges see the edit before an update. A Nothing dataset is
    ''' ignored.
    ''' </summary>
    Friend Sub DataSetForceChangedRowsToUpdate(ByVal ds As DataSet)
        If ds IsNot Nothing Then
            For t As Integer = 0 To ds.Tables.Count - 1
                For r As Integer = 0 To ds.Tables(t).Rows.Count - 1
                    If ds.Tables(t).Rows(r).HasVersion(DataRowVersion.Proposed) Then
                        ds.Tables(t).Rows(r).EndEdit()
                    End If
                Next
            Next
        End If
    End Sub ' DataSetForceChangedRowsToUpdate

    ''' <summary>
    ''' The numeric overloads convert with CStr and defer to the string overload, which parses the
    ''' text again.
    ''' </summary>
    Friend Function GetFormattedNumericValue(ByVal theValue As Double, ByVal noOfDecimals As Integer, ByVal maxLength As Integer, Optional ByVal noLeadingZeros As Boolean = False) As String
        Return GetFormattedNumericValue(CStr(theValue), noOfDecimals, maxLength, noLeadingZeros)
    End Function ' GetFormattedNumericValue

    Friend Function GetFormattedNumericValue(ByVal theValue As Integer, ByVal noOfDecimals As Integer, ByVal maxLength As Integer, Optional ByVal noLeadingZeros As Boolean = False) As String
        Return GetFormattedNumericValue(CStr(theValue), noOfDecimals, maxLength, noLeadingZeros)
    End Function ' GetFormattedNumericValue

    ''' <summary>
    ''' Formats theValue either with fixed decimals or as an integer padded to maxLength. It returns
    ''' Nothing when noOfDecimals is negative, when maxLength is not positive, or when noOfDecimals
    ''' exceeds maxLength.
    ''' </summary>
    Friend Function GetFormattedNumericValue(ByVal theValue As String, ByVal noOfDecimals As Integer, ByVal maxLength As Integer, Optional ByVal noLeadingZeros As Boolean = False) As String
        If noOfDecimals < 0 Then
            Return Nothing
        End If
        If maxLength <= 0 Then
            Return Nothing
        End If
        If noOfDecimals > maxLength Then
            Return Nothing
        End If
        Try
            Dim dblValue As Double = 0
            Dim intValue As Integer = 0
            Dim fmt As String = Nothing
            Dim formatted As String = Nothing
            ' With decimals, maxLength only screens the arguments and no width is enforced:
            ' ("3.14159", 2, 5) gives "3.14".
            If noOfDecimals > 0 Then
                ' Unparsable text leaves 0, so ("abc", 2, 5) gives "0.00". The integer branch
                ' treats bad text the same way.
                Double.TryParse(theValue, dblValue)
                fmt = "0." & New String("0"c, noOfDecimals)
                formatted = Format(dblValue, fmt)
            Else
                Integer.TryParse(theValue, intValue)
                ' noLeadingZeros uses "#" for every place but the last, so ("5", 0, 3, True) gives
                ' "5" and zero still shows as "0". Otherwise every place is "0" and ("5", 0, 3)
                ' gives "005". Wider values are not truncated: ("1234", 0, 2) gives "1234".
                If noLeadingZeros Then
                    If maxLength > 1 Then
                        fmt = New String("#"c, maxLength - 1) & "0"
                    Else
                        fmt = "0"
                    End If
                Else
                    fmt = New String("0"c, maxLength)
                End If
                formatted = Format(intValue, fmt)
            End If
            Return formatted
        Catch ex As Exception
            Return Nothing
        End Try
    End Function ' GetFormattedNumericValue

    ''' <summary>
    ''' Cuts each buffer into RecordLen-sized slots and returns the non-empty ones, in buffer order,
    ''' as a single array. A RecordLen of zero or less returns Nothing.
    ''' </summary>
    Public Function SplitRecords(ByVal RecordBuffers() As String, ByVal RecordLen As Integer) As String()
        Dim recCount As Integer = 0
        Dim records() As String = Nothing
        If RecordLen <= 0 Then
            Return Nothing
        End If
        For i As Integer = LBound(RecordBuffers, 1) To UBound(RecordBuffers, 1)
            Dim pos As Integer
            pos = 1
            ' CInt rounds the quotient to the nearest whole number, halves to even, so a trailing
            ' partial slot is visited only when the fraction rounds up. 250 characters at length
            ' 100 give 2 slots. 360 give 4, the last holding the 60-character remainder.
            For j As Integer = 0 To CInt(RecordBuffers(i).Length / RecordLen) - 1
                ' A slot whose first character is a space counts as empty and is skipped. If every
                ' slot is empty, records stays Nothing.
                If RecordBuffers(i).Substring(pos - 1, 1) <> Space(1) Then
                    recCount += 1
                    ' The array grows by one element for each record kept, and Preserve retains
                    ' the records already stored.
                    ReDim Preserve records(recCount - 1)
                    records(recCount - 1) = Mid(RecordBuffers(i), pos, RecordLen)
                End If
                pos += RecordLen
            Next
        Next
        Return records
    End Function ' SplitRecords

    Public Function GetStateCodes() As String()
        ' Enum.GetNames returns the member names ordered by their underlying values.
        Return [Enum].GetNames(GetType(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.STATES))
    End Function ' GetStateCodes

    ''' <summary>
    ''' Replaces the combo contents with a blank first entry and then one entry per state code,
    ''' using the code as both text and tag, and leaves the blank entry selected.
    ''' </summary>
    Public Sub LoadStatesInCombo(ByVal theCombo As TELTANORComboBox)
        Dim stateCodes() As String = GetStateCodes()
        With theCombo
            .Clear()
            .AddItem("", "")
            For Each stateCode As String In stateCodes
                .AddItem(stateCode, stateCode)
            Next
            .SelectedIndex = 0
        End With
    End Sub ' LoadStatesInCombo

    Friend Function ExtractIntegerFromString(ByVal theString As String) As Integer
        Dim result As Integer = 0
        Try
            ' TryParse sets result to 0 on any failure, so "12abc" and Nothing both give 0.
            Integer.TryParse(theString, result)
            Return result
        Catch ex As Exception
            Return result
        End Try
    End Function ' ExtractIntegerFromString

    Friend Function IsIntegerInIntegerArray(ByVal theArray() As Integer, ByVal val As Integer) As Boolean
        If theArray Is Nothing Then
            Return False
        End If
        Return Array.IndexOf(theArray, val) >= 0
    End Function ' IsIntegerInIntegerArray

    ''' <summary>
    ''' Array.IndexOf compares with Equals, so strings must match exactly, and a Nothing val matches
    ''' a Nothing element. A Nothing array gives False.
    ''' </summary>
    Friend Function IsStringInStringArray(ByVal theArray() As String, ByVal val As String) As Boolean
        If theArray Is Nothing Then
            Return False
        End If
        Return Array.IndexOf(theArray, val) >= 0
    End Function ' IsStringInStringArray

    Friend Function IsIntegerInRange(ByVal min As Integer, ByVal max As Integer, ByVal val As Integer) As Boolean
        ' Both ends are inclusive, so (1, 5, 5) is True. When min exceeds max, no value qualifies.
        ' IsDateInRange applies the same rule to dates, time of day included.
        Return val >= min AndAlso Not (val > max)
    End Function ' IsIntegerInRange

    Friend Function IsDateInRange(ByVal mindate As DateTime, ByVal maxdate As DateTime, ByVal val As DateTime) As Boolean
        Return val >= mindate AndAlso Not (val > maxdate)
    End Function ' IsDateInRange

    ''' <summary>
    ''' Copies the district's account layout into the account control: field count, lengths,
    ''' delimiters, numeric flags and title. It then enables lookup, names the entry list by
    ''' district and user year, and calls Setup last so that Setup sees every setting.
    ''' </summary>
    Friend Sub SetUpAccountClass(ByRef actin As TELTANORAccountClass, ByVal Districtin As TELTANORSystem.Databases.GLDSYS.DISTRICT)
        ' On Error Resume Next skips any failing statement and carries on, so one bad field still
        ' leaves the others configured and Setup still runs. SetUpAccountDataEntry instead stops
        ' at its first failure.
        On Error Resume Next
        actin.FldCount = Districtin.AcNoFields
        For i As Integer = 0 To Districtin.AcNoFields - 1
            actin.FldLen(i) = Districtin.AcFieldLen(i)
            actin.FldDelimiter(i) = CChar(Districtin.AcFieldDelim(i))
            ' A field is numeric only when its type code is exactly "N".
            actin.FldNumeric(i) = CBool(IIf(Districtin.AcFieldType(i) = "N", True, False))
        Next
        actin.AcctTitle = Districtin.AcctTitle
        actin.AllowLookUp = True
        ' Both numbers are zero-padded to two digits, so district 3 in user year 24 gives
        ' "AccountEntryList0324".
        actin.DataName = "AccountEntryList" & String.Format("{0:00}", CInt(Districtin.No)) & String.Format("{0:00}", CInt(TELTANORClass.UserYear))
        actin.Setup()
    End Sub ' SetUpAccountClass

    ''' <summary>
    ''' A Nothing account number throws at the Trim call, before the Try is reached. Blank input
    ''' returns Nothing.
    ''' </summary>
    Friend Function GetObjectPartOfAccountClass(ByVal theAccountClassNumber As String, ByVal theDist As TELTANORSystem.Databases.GLDSYS.DISTRICT) As String
        If String.IsNullOrEmpty(theAccountClassNumber.Trim()) Then
            Return Nothing
        End If
        Dim objectPart As String = Nothing
        Try
            ' ObjectLoc is used as a 1-based field number and AcFieldStart holds 1-based character
            ' positions, hence both -1 adjustments. ObjectLoc 3 with start 10 and length 4 returns
            ' characters 10 to 13. Out-of-range positions are caught and give Nothing.
            Dim objLoc As Integer = theDist.ObjectLoc
            Dim fieldStart As Integer = theDist.AcFieldStart(objLoc - 1)
            Dim fieldLen As Integer = theDist.AcFieldLen(objLoc - 1)
            objectPart = theAccountClassNumber.Substring(fieldStart - 1, fieldLen)
        Catch ex As Exception

        End Try
        Return objectPart
    End Function ' GetObjectPartOfAccountClass

    ''' <summary>
    ''' Returns Nothing when there is no combo, no selection or an untagged selected item. An error
    ''' while reading the tag also gives Nothing.
    ''' </summary>
    Friend Function GetSelectedListItemTag(ByRef theCombo As TELTANORComboBox) As Object
        If theCombo Is Nothing Then
            Return Nothing
        End If
        Dim idx As Integer = theCombo.SelectedIndex
        If idx < 0 Then
            Return Nothing
        End If
        If Not theCombo.ListItemHasTag(idx) Then
            Return Nothing
        End If
        Dim tag As Object = Nothing
        Try
            tag = theCombo.ListItemTag(idx)
        Catch ex As Exception

        End Try
        Return tag
    End Function ' GetSelectedListItemTag

    ''' <summary>
    ''' A Nothing or blank tag selects the first entry. Otherwise the items are scanned in order,
    ''' and the first whose tag, converted with CStr, equals theTag is selected. With no match the
    ''' current selection is left unchanged.
    ''' </summary>
    Friend Sub SelectItemByTag(ByRef theCombo As TELTANORComboBox, ByVal theTag As String)
        If theTag Is Nothing Then
            Try
                ' If setting index 0 throws, the Return is skipped and the tag search below still
                ' runs.
                theCombo.SelectedIndex = 0
                Return
            Catch ex As Exception

            End Try
        ElseIf Trim(theTag).Length = 0 Then
            Try
                theCombo.SelectedIndex = 0
                Return
            Catch ex As Exception

            End Try
        End If

        Dim itemTag As String = Nothing
        Dim idx As Integer = 0
        Try
            For Each item As TELTANORListItem In theCombo.Items
                Try
                    itemTag = CStr(item.ListItemTag)
                Catch ex As Exception

                End Try
                Try
                    If itemTag = theTag Then
                        theCombo.SelectedIndex = idx
                        Exit For
                    End If
                Catch ex As Exception

                End Try
                ' idx counts every item, tagged or not, so it stays aligned with SelectedIndex.
                idx += 1
            Next
        Catch ex As Exception

        End Try
    End Sub ' SelectItemByTag

    ''' <summary>
    ''' A zero date sets the picker to Now and then clears it, leaving it blank. For today, Value is
    ''' first moved to tomorrow so that the following assignment of today is a change from whatever
    ''' the picker held.
    ''' </summary>
    Public Sub SetDatePickerValue(ByRef theControl As TELTANORDateTimePicker, ByRef theDate As DateTime)
        If isZeroDate(theDate) Then
            theControl.Value = Now
            theControl.ClearDate()
            Return
        End If
        If theDate = DateTime.Today Then
            Dim tomorrow As DateTime = DateAdd(DateInterval.Day, 1, theDate)
            theControl.Value = tomorrow
        End If
        theControl.Value = theDate
    End Sub ' SetDatePickerValue

    ''' <summary>
    ''' Delegates to the one-argument ClearDatesOnForm, which clears both picker types whether or
    ''' not they are editable.
    ''' </summary>
    Friend Sub ClearDates(ByVal theForm As Form)
        ClearDatesOnForm(theForm)
    End Sub ' ClearDates

    Public Function HPTimetoStrMulti(ByVal iTime As Integer, Optional ByVal sFormat As String = "HH:mm:ss") As String
        Dim sb As New StringBuilder
        Dim result As String
        Try
            ' A format without a colon returns an empty string. A Nothing format throws here and
            ' falls to the catch, which returns "12:00:00".
            If Not sFormat.Contains(":") Then
                Return ""
            End If
            ' The parts are lowercased, so "HH:mm:ss" and "hh:MM:SS" behave alike. Each part must
            ' be hh, mm, ss or ms.
            Dim parts() As String = sFormat.ToLower().Split(":"c)
            Dim validParts() As String = {"hh", "mm", "ss", "ms"}
            Dim isValid As Boolean = True
            Dim timeParts As New SortedList(Of String, String)
            Dim timeDigits As String = iTime.ToString()
            ' The digits are padded to eight in the order hh, mm, ss, ms, so 13052299 splits into
            ' 13, 05, 22 and 99.
            timeDigits = timeDigits.PadLeft(8, "0"c)
            For Each part As String In parts
                If Array.IndexOf(validParts, part) < 0 Then
                    isValid = False
                End If
            Next
            If Not isValid Then
                Return "12:00:00"
            End If
            ' A zero time gives "12:00:00", the same result as an unknown part.
            If timeDigits = "00000000" Then
                Return "12:00:00"
            End If
            timeParts.Add("hh", Mid(timeDigits, 1, 2))
            timeParts.Add("mm", Mid(timeDigits, 3, 2))
            timeParts.Add("ss", Mid(timeDigits, 5, 2))
            timeParts.Add("ms", Mid(timeDigits, 7, 2))
            ' The output follows the format's order, so "ss:hh" on 13052299 gives "22:13". A
            ' repeated part appears again each time.
            For Each part As String In parts
                sb.Append(timeParts(part))
                sb.Append(":"c)
            Next
            result = sb.ToString().TrimEnd(":"c)
        Catch ex As Exception
            result = "12:00:00"
        End Try
        Return result
    End Function ' HPTimetoStrMulti

    Friend Function GetDateInStandardTELTANORFomat(ByVal D As DateTime) As String
        If isZeroDate(D) Then
            Return Nothing
        End If
        ' The "/" in the pattern is the culture's date separator, so the output follows the
        ' current culture.
        Return Format(D, "MM/dd/yyyy")
    End Function ' GetDateInStandardTELTANORFomat

    ''' <summary>
    ''' Zero dates give spaces as wide as the format, so fixed-width fields keep their length: eight
    ''' here, six for MMddyy and eight for yyyyMMdd.
    ''' </summary>
    Friend Function getMMDDYYYYDateFromDate(ByVal theDate As DateTime) As String
        If isZeroDate(theDate) Then
            Return Space(8)
        End If
        Return theDate.ToString("MMddyyyy")
    End Function ' getMMDDYYYYDateFromDate

    Friend Function getMMDDYYDateFromDate(ByVal theDate As DateTime) As String
        If isZeroDate(theDate) Then
            Return Space(6)
        End If
        Return theDate.ToString("MMddyy")
    End Function ' getMMDDYYDateFromDate

    Friend Function getCCYYMMDDStringFromDate(ByVal theDate As DateTime) As String
        If isZeroDate(theDate) Then
            Return Space(8)
        End If
        Return theDate.ToString("yyyyMMdd")
    End Function ' getCCYYMMDDStringFromDate

    ''' <summary>
    ''' Reads the first eight characters as yyyyMMdd, so "20240315extra" gives March 15, 2024.
    ''' Nothing, fewer than eight characters, all spaces, all zeros, or digits that form no valid
    ''' date such as "20241340" give ZERO_DATE.
    ''' </summary>
    Friend Function getDateFromCCYYMMDDString(ByVal theString As String) As DateTime
        If theString Is Nothing Then
            Return TELTANORDateTimePicker.ZERO_DATE
        End If
        If String.IsNullOrEmpty(theString) Then
            Return TELTANORDateTimePicker.ZERO_DATE
        End If
        If theString.Length < 8 Then
            Return TELTANORDateTimePicker.ZERO_DATE
        End If
        theString = theString.Substring(0, 8)
        Dim result As DateTime = TELTANORDateTimePicker.ZERO_DATE
        If theString <> Space(8) AndAlso theString <> New String("0"c, 8) Then
            Try
                result = New DateTime(CInt(theString.Substring(0, 4)), CInt(theString.Substring(4, 2)), CInt(theString.Substring(6, 2)))
            Catch ex As Exception

            End Try
        End If
        Return result
    End Function ' getDateFromCCYYMMDDString

    ''' <summary>
    ''' Parses the first six characters as MM/dd/yy with DateTime.TryParse in the current culture,
    ''' so the century of a two-digit year follows that culture's calendar. A failed parse leaves
    ''' result at DateTime.MinValue, which isZeroDate treats as empty.
    ''' </summary>
    Friend Function getDateFromMMDDYYString(ByVal theString As String) As DateTime
        Dim result As DateTime
        If theString Is Nothing Then
            Return TELTANORDateTimePicker.ZERO_DATE
        End If
        If String.IsNullOrEmpty(theString) Then
            Return TELTANORDateTimePicker.ZERO_DATE
        End If
        If theString.Length < 6 Then
            Return TELTANORDateTimePicker.ZERO_DATE
        End If
        theString = theString.Substring(0, 6)
        If theString <> Space(8) Then
            Try
                DateTime.TryParse(theString.Substring(0, 2) & "/" & theString.Substring(2, 2) & "/" & theString.Substring(4, 2), result)
            Catch ex As Exception

            End Try
        End If
        Return result
    End Function ' getDateFromMMDDYYString

    ''' <summary>
    ''' Works like getDateFromMMDDYYString but with a four-digit year: "03152024" is parsed as
    ''' "03/15/2024". A failed parse again leaves DateTime.MinValue.
    ''' </summary>
    Friend Function getDateFromMMDDCCYYString(ByVal theString As String) As DateTime
        Dim result As DateTime
        If theString Is Nothing Then
            Return TELTANORDateTimePicker.ZERO_DATE
        End If
        If String.IsNullOrEmpty(theString) Then
            Return TELTANORDateTimePicker.ZERO_DATE
        End If
        If theString.Length < 8 Then
            Return TELTANORDateTimePicker.ZERO_DATE
        End If
        theString = theString.Substring(0, 8)
        If theString <> Space(8) Then
            Try
                DateTime.TryParse(theString.Substring(0, 2) & "/" & theString.Substring(2, 2) & "/" & theString.Substring(4, 4), result)
            Catch ex As Exception

            End Try
        End If
        Return result
    End Function ' getDateFromMMDDCCYYString

    ''' <summary>
    ''' Chunks are theSize long, with a shorter last chunk, so "ABCDEFG" at 3 gives "ABC", "DEF" and
    ''' "G". A size of 0, or one at least the string's length, returns the whole string as one
    ''' element. Nothing gives Nothing.
    ''' </summary>
    Friend Function SplitStringIntoFixedSizeStringArray(ByVal theString As String, ByVal theSize As Integer) As String()
        If theString Is Nothing Then
            Return Nothing
        End If
        If theSize = 0 Then
            Return New String() {theString}
        End If
        If theSize >= theString.Length Then
            Return New String() {theString}
        End If
        Dim chunks() As String = Nothing
        Dim chunkCount As Integer = CInt(Math.Ceiling(theString.Length / theSize))
        Dim totalLen As Integer = theString.Length
        ReDim chunks(chunkCount - 1)
        Dim pos As Integer = 0
        For i As Integer = 0 To chunkCount - 1
            If totalLen - pos >= theSize Then
                chunks(i) = theString.Substring(pos, theSize)
            Else
                chunks(i) = theString.Substring(pos)
            End If
            pos += theSize
        Next
        Return chunks
    End Function ' SplitStringIntoFixedSizeStringArray

    ''' <summary>
    ''' Exact type match: subclasses and TELTANORDateTimePicker2 keep their style.
    ''' </summary>
    Friend Sub ChangeDatePickerStyle(ByVal theContainer As Control, ByVal theStyle As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle)
        ' reset True starts a fresh list, so controls from an earlier scan are not included.
        Dim allControls As ArrayList = getAllControlsOnContainer(theContainer, True)
        If allControls IsNot Nothing Then
            For Each ctrl As Control In allControls
                If ctrl.GetType() Is GetType(TELTANORDateTimePicker) Then
                    TryCast(ctrl, TELTANORDateTimePicker).Style = theStyle
                End If
            Next
        End If
    End Sub ' ChangeDatePickerStyle

    Public Function GetTomorrow() As DateTime
        Return DateAdd(DateInterval.Day, 1, DateTime.Today)
    End Function ' GetTomorrow

    ''' <summary>
    ''' Only exact TELTANORDateTimePicker and TELTANORDateTimePicker2 types are cleared, not
    ''' subclasses. A picker holding today is moved off it before ClearDate, as in
    ''' SetDatePickerValue.
    ''' </summary>
    Public Sub ClearDatesOnForm(ByRef theForm As Form)
        ' getAllControlsOnForm walks the whole tree, so pickers inside nested panels and group
        ' boxes are reached as well.
        Dim allControls As ArrayList = getAllControlsOnForm(theForm)
        For Each ctrl As Control In allControls
            If ctrl.GetType() Is GetType(TELTANORDateTimePicker) Then
                With CType(ctrl, TELTANORDateTimePicker)
                    If .Value = DateTime.Today Then
                        Dim tomorrow As DateTime = DateAdd(DateInterval.Day, 1, DateTime.Today)
                        .Value = tomorrow
                    End If
                    .ClearDate()
                End With
            ElseIf ctrl.GetType() Is GetType(TELTANORDateTimePicker2) Then
                With CType(ctrl, TELTANORDateTimePicker2)
                    If .Value = DateTime.Today Then
                        Dim tomorrow As DateTime = DateAdd(DateInterval.Day, 1, DateTime.Today)
                        .Value = tomorrow
                    End If
                    .ClearDate()
                End With
            End If
        Next
    End Sub ' ClearDatesOnForm

    ''' <summary>
    ''' These overloads default enableDisable to True and excludeList to Nothing, so every direct
    ''' text box is cleared and made editable.
    ''' </summary>
    Public Sub ClearTextBoxesInGroupBox(ByVal sender As Object, ByVal e As EventArgs, ByVal grp As GroupBox)
        ClearTextBoxesInGroupBox(sender, e, grp, True)
    End Sub ' ClearTextBoxesInGroupBox

    Public Sub ClearTextBoxesInGroupBox(ByVal sender As Object, ByVal e As EventArgs, ByVal grp As GroupBox, ByVal enableDisable As Boolean)
        ClearTextBoxesInGroupBox(sender, e, grp, enableDisable, Nothing)
    End Sub ' ClearTextBoxesInGroupBox

    ''' <summary>
    ''' Only direct children of the exact TELTANORTextBox type are cleared. Boxes inside nested
    ''' containers are not reached, and excluded boxes keep both text and editability.
    ''' </summary>
    Public Sub ClearTextBoxesInGroupBox(ByVal sender As Object, ByVal e As EventArgs, ByVal grp As GroupBox, ByVal enableDisable As Boolean, ByVal excludeList() As TELTANORTextBox)
        Try
            If grp IsNot Nothing Then
                For Each ctrl As Control In grp.Controls
                    Dim txt As TELTANORTextBox = Nothing
                    If ctrl.GetType() Is GetType(TELTANORTextBox) Then
                        txt = CType(ctrl, TELTANORTextBox)
                        If excludeList Is Nothing OrElse Array.IndexOf(excludeList, txt) < 0 Then
                            ' Editable follows enableDisable for each cleared box, so passing
                            ' False both clears and locks them.
                            With txt
                                .Clear()
                                .Editable = enableDisable
                            End With
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub ' ClearTextBoxesInGroupBox

    ''' <summary>
    ''' Panel counterpart of the group-box routine with the same rules: only direct children of the
    ''' exact type are cleared, and excluded boxes are left untouched.
    ''' </summary>
    Public Sub ClearTextBoxesInPanel(ByVal sender As Object, ByVal e As EventArgs, ByVal pnl As TELTANORPanel)
        ClearTextBoxesInPanel(sender, e, pnl, True)
    End Sub ' ClearTextBoxesInPanel

    Public Sub ClearTextBoxesInPanel(ByVal sender As Object, ByVal e As EventArgs, ByVal pnl As TELTANORPanel, ByVal enableDisable As Boolean)
        ClearTextBoxesInPanel(sender, e, pnl, enableDisable, Nothing)
    End Sub ' ClearTextBoxesInPanel

    Public Sub ClearTextBoxesInPanel(ByVal sender As Object, ByVal e As EventArgs, ByVal pnl As TELTANORPanel, ByVal enableDisable As Boolean, ByVal excludeList() As TELTANORTextBox)
        Try
            If pnl IsNot Nothing Then
                For Each ctrl As Control In pnl.Controls
                    Dim txt As TELTANORTextBox = Nothing
                    If ctrl.GetType() Is GetType(TELTANORTextBox) Then
                        txt = CType(ctrl, TELTANORTextBox)
                        If excludeList Is Nothing OrElse Array.IndexOf(excludeList, txt) < 0 Then
                            With txt
                                .Clear()
                                .Editable = enableDisable
                            End With
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub ' ClearTextBoxesInPanel

    ''' <summary>
    ''' Uses the same default chain as the text-box routines: editable and no exclusions.
    ''' </summary>
    Public Sub ClearComboBoxesInGroupBox(ByVal sender As Object, ByVal e As EventArgs, ByVal grp As GroupBox)
        ClearComboBoxesInGroupBox(sender, e, grp, True)
    End Sub ' ClearComboBoxesInGroupBox

    Public Sub ClearComboBoxesInGroupBox(ByVal sender As Object, ByVal e As EventArgs, ByVal grp As GroupBox, ByVal enableDisable As Boolean)
        ClearComboBoxesInGroupBox(sender, e, grp, enableDisable, Nothing)
    End Sub ' ClearComboBoxesInGroupBox

    Public Sub ClearComboBoxesInGroupBox(ByVal sender As Object, ByVal e As EventArgs, ByVal grp As GroupBox, ByVal enableDisable As Boolean, ByVal excludeList() As TELTANORComboBox)
        Try
            If grp IsNot Nothing Then
                For Each ctrl As Control In grp.Controls
                    Dim cbo As TELTANORComboBox = Nothing
                    If ctrl.GetType() Is GetType(TELTANORComboBox) Then
                        cbo = CType(ctrl, TELTANORComboBox)
                        If excludeList Is Nothing OrElse Array.IndexOf(excludeList, cbo) < 0 Then
                            ' Index -1 leaves the combo with no selection. The list items stay in
                            ' place.
                            cbo.SelectedIndex = -1
                            cbo.Editable = enableDisable
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub ' ClearComboBoxesInGroupBox

    ''' <summary>
    ''' Unlike ClearDatesOnForm, this handles only TELTANORDateTimePicker and not
    ''' TELTANORDateTimePicker2.
    ''' </summary>
    Public Sub ClearDatesOnControl(ByRef theControl As Control)
        Dim allControls As ArrayList = getAllControlsOnContainer(theControl, True)
        For Each ctrl As Control In allControls
            If ctrl.GetType() Is GetType(TELTANORDateTimePicker) Then
                With CType(ctrl, TELTANORDateTimePicker)
                    If .Value = DateTime.Today Then
                        Dim tomorrow As DateTime = DateAdd(DateInterval.Day, 1, DateTime.Today)
                        .Value = tomorrow
                    End If
                    .ClearDate()
                End With
            End If
        Next
    End Sub ' ClearDatesOnControl

    ''' <summary>
    ''' When skipIfUnEditable is True, non-editable pickers keep their dates; when False, all are
    ''' cleared. Only the exact TELTANORDateTimePicker type is handled, not TELTANORDateTimePicker2.
    ''' </summary>
    Public Sub ClearDatesOnForm(ByRef theForm As Form, ByVal skipIfUnEditable As Boolean)
        Dim allControls As ArrayList = getAllControlsOnForm(theForm)
        For Each ctrl As Control In allControls
            If ctrl.GetType() Is GetType(TELTANORDateTimePicker) Then
                Dim dtp As TELTANORDateTimePicker = CType(ctrl, TELTANORDateTimePicker)
                If Not skipIfUnEditable OrElse dtp.Editable Then
                    With dtp
                        If .Value = DateTime.Today Then
                            Dim tomorrow As DateTime = DateAdd(DateInterval.Day, 1, DateTime.Today)
                            .Value = tomorrow
                        End If
                        .ClearDate()
                    End With
                End If
            End If
        Next
    End Sub ' ClearDatesOnForm

    Public Function getAllControlsOnForm(ByVal theForm As Form) As ArrayList
        Return getAllControlsOnContainer(theForm, True)
    End Function ' getAllControlsOnForm

    ''' <summary>
    ''' Collects controls depth-first into a Static list that persists between calls. reset True
    ''' replaces it with a new list, and the recursive calls pass False so that children are
    ''' appended to that same list. Each control is added before its own children. A call with reset
    ''' False from outside appends to the list of the previous scan.
    ''' </summary>
    Public Function getAllControlsOnContainer(ByVal container As Control, ByVal reset As Boolean) As ArrayList
        Static allControls As New ArrayList
        If reset Then
            allControls = New ArrayList
        End If
        If container Is Nothing Then
            ' A Nothing container returns the current list, which is empty right after a reset.
            Return allControls
        End If
        For Each ctrl As Control In container.Controls
            ' Both branches add the control, and only a control with children recurses.
            If ctrl.Controls.Count = 0 Then
                allControls.Add(ctrl)
            Else
                allControls.Add(ctrl)
                getAllControlsOnContainer(ctrl, False)
            End If
        Next
        Return allControls
    End Function ' getAllControlsOnContainer

    ''' <summary>
    ''' Only controls whose type is exactly MenuStrip contribute, and their items are gathered
    ''' through GetAllMenuItemsOnMenuStrip.
    ''' </summary>
    Public Function getAllMenuItemsOnForm(ByVal theForm As Form) As ArrayList
        Dim allControls As ArrayList = getAllControlsOnForm(theForm)
        Dim menuItems As New ArrayList
        For Each ctrl As Control In allControls
            If ctrl.GetType() Is GetType(MenuStrip) Then
                menuItems.AddRange(GetAllMenuItemsOnMenuStrip(CType(ctrl, MenuStrip), True))
            End If
        Next
        Return menuItems
    End Function ' getAllMenuItemsOnForm

    ''' <summary>
    ''' The descendants of each top-level item are collected into a fresh list and appended here,
    ''' but the top-level items themselves are not included. Each top-level item must be a
    ''' ToolStripMenuItem, because GetAllMenuItemsOnToolStripItem casts it with CType, which throws
    ''' otherwise.
    ''' </summary>
    Public Function GetAllMenuItemsOnMenuStrip(ByVal theMenuStrip As MenuStrip, ByVal reset As Boolean) As ArrayList
        Static stripItems As New ArrayList
        If reset Then
            stripItems = New ArrayList
        End If
        For Each item As ToolStripItem In theMenuStrip.Items
            stripItems.AddRange(GetAllMenuItemsOnToolStripItem(item, True))
        Next
        Return stripItems
    End Function ' GetAllMenuItemsOnMenuStrip

    ''' <summary>
    ''' Collects every ToolStripMenuItem below theToolStripItem, each parent before its children,
    ''' into a Static list that the recursive calls share by passing reset False. Separators and
    ''' other non-menu items are skipped together with anything beneath them.
    ''' </summary>
    Public Function GetAllMenuItemsOnToolStripItem(ByVal theToolStripItem As ToolStripItem, ByVal reset As Boolean) As ArrayList
        Static dropDownItems As New ArrayList
        Dim menuItem As ToolStripMenuItem
        If reset Then
            dropDownItems = New ArrayList
        End If
        menuItem = CType(theToolStripItem, ToolStripMenuItem)
        For Each item As ToolStripItem In menuItem.DropDownItems
            Dim subItem As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)
            If subItem IsNot Nothing Then
                If subItem.DropDownItems.Count = 0 Then
                    dropDownItems.Add(subItem)
                Else
                    dropDownItems.Add(subItem)
                    GetAllMenuItemsOnToolStripItem(subItem, False)
                End If
            End If
        Next
        Return dropDownItems
    End Function ' GetAllMenuItemsOnToolStripItem

    ''' <summary>
    ''' Nothing, or text that does not parse as an integer, gives 0, so "12.5" gives 0.
    ''' </summary>
    Public Function SafeString2Integer(ByVal str As String) As Integer
        If str Is Nothing Then
            Return 0
        End If
        Dim result As Integer = 0
        If Not Integer.TryParse(str, result) Then
            result = 0
        End If
        Return result
    End Function ' SafeString2Integer

    Public Function isZeroDate(ByVal myDate As DateTime) As Boolean
        Dim result As Boolean = False
        ' Four sentinels count as empty: 1/1/1900, DateTime.MinValue,
        ' TELTANORDateTimePicker.ZERO_DATE, and Nothing, which for a DateTime equals MinValue. The
        ' non-short-circuit Or evaluates every comparison.
        If myDate = #1/1/1900# Or myDate = DateTime.MinValue Or myDate = TELTANORDateTimePicker.ZERO_DATE Or myDate = Nothing Then
            result = True
        Else
            result = False
        End If
        Return result
    End Function ' isZeroDate

    ''' <summary>
    ''' A string that CDate cannot convert counts as a zero date. Any other string is parsed and
    ''' checked through the DateTime overload.
    ''' </summary>
    Public Function isZeroDate(ByVal myString As String) As Boolean
        Dim parsedDate As DateTime
        Try
            parsedDate = CDate(myString)
        Catch ex As Exception
            Return True
        End Try
        Return isZeroDate(parsedDate)
    End Function ' isZeroDate

    ''' <summary>
    ''' Text that IsDate accepts is converted directly. A six-character string that IsDate rejects
    ''' is read as MMDDYY: Val gives its number and the "0#/0#/0#" pattern puts the slashes back, so
    ''' "031524" becomes "03/15/24". Anything else leaves DateTime.MinValue. A Nothing sDate throws
    ''' at the Length check.
    ''' </summary>
    Public Function StringToDate(ByVal sDate As String) As DateTime
        Dim result As DateTime
        If IsDate(sDate) Then
            result = CDate(sDate)
        ElseIf sDate.Length = 6 Then
            Dim formatted As String = Format(Val(sDate), "0#/0#/0#")
            If IsDate(formatted) Then
                result = CDate(formatted)
            End If
        End If
        Return result
    End Function ' StringToDate

    ''' <summary>
    ''' The text is trimmed and converted with CDbl. Nothing, or text that CDbl rejects, gives 0.
    ''' </summary>
    Public Function StringToDouble(ByVal sNumber As String) As Double
        Try
            sNumber = sNumber.Trim()
            Return CDbl(sNumber)
        Catch ex As Exception
            Return 0
        End Try
    End Function ' StringToDouble

    ''' <summary>
    ''' CInt rounds fractional text to the nearest integer, halves to even, so "3.5" gives 4 and
    ''' "2.5" gives 2. Text that cannot be converted, or that overflows, gives 0.
    ''' </summary>
    Public Function StringToInteger(ByVal sNumber As String) As Integer
        Try
            Return CInt(sNumber)
        Catch ex As Exception
            Return 0
        End Try
    End Function ' StringToInteger

    ''' <summary>
    ''' The string overload parses through StringToDouble, so bad text formats as "0.00". The
    ''' default pattern turns 1234.5 into "1,234.50", and the Integer overload turns 5 into "5.00".
    ''' </summary>
    Public Function FormatNumericString(ByVal sNumber As String, Optional ByVal sFormat As String = "#,##0.00") As String
        Return Format(StringToDouble(sNumber), sFormat)
    End Function ' FormatNumericString

    Public Function FormatNumericString(ByVal dblNumber As Double, Optional ByVal sFormat As String = "#,##0.00") As String
        Return dblNumber.ToString(sFormat)
    End Function ' FormatNumericString

    Public Function FormatNumericString(ByVal intNumber As Integer, Optional ByVal sFormat As String = "#,##0.00") As String
        Return intNumber.ToString(sFormat)
    End Function ' FormatNumericString

    Public Sub SetFormDisplayStatus(ByVal theForm As Form, ByVal theMessage As String)
        TELTANORStatusStripManager.setStatusMessage(theForm, theMessage)
    End Sub ' SetFormDisplayStatus

    ''' <summary>
    ''' The argument is cast to Form, so the object behind the IDataForm must also be a Form.
    ''' </summary>
    Public Sub SetFormDisplayStatus(ByVal theForm As IDataForm, ByVal theMessage As String)
        TELTANORStatusStripManager.setStatusMessage(CType(theForm, Form), theMessage)
    End Sub ' SetFormDisplayStatus

    ''' <summary>
    ''' Only Add, Change, Extend and Inspect are named. Any other mode gives an empty string.
    ''' </summary>
    Public Function ModeString(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE) As String
        Dim result As String = ""
        Select Case mode
            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Add
                result = "Add"
            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Change
                result = "Change"
            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Extend
                result = "Extend"
            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Inspect
                result = "Inspect"
        End Select
        Return result
    End Function ' ModeString

    ''' <summary>
    ''' Each byte becomes one character through Chr, which maps values above 127 through the current
    ''' code page. Any exception returns Nothing.
    ''' </summary>
    Public Function ByteArrayToString(ByVal byteArray() As Byte) As String
        Try
            Dim arrayLength As Integer = byteArray.Length
            If byteArray Is Nothing Then
                Return New String(CChar(Space(1)), arrayLength)
            End If
            Dim sb As New StringBuilder
            For Each b As Byte In byteArray
                sb.Append(Chr(b))
            Next
            Return sb.ToString()
        Catch ex As Exception
            Return Nothing
        End Try
    End Function ' ByteArrayToString

    ''' <summary>
    ''' Formats acct with the district layout, puts it at the top of the combo if it is not already
    ''' listed, and moves it to the front of the shared MRU list. Blank input does nothing.
    ''' </summary>
    Friend Sub AddAccountToAccountClassCombo(ByRef qac As TELTANORAccountClass, ByVal acct As String, ByRef DistRecord As TELTANORSystem.Databases.GLDSYS.DISTRICT)
        Dim tempAcct As TELTANORAccountClass
        Dim found As Boolean
        Dim formattedAcct As String
        Dim listItem As TELTANORListItem
        Dim newItem As TELTANORListItem
        Dim prevItem As TELTANORListItem
        Dim ownerForm As Form
        Dim openForms As FormCollection
        If Trim(acct) <> "" Then
            Try
                tempAcct = New TELTANORAccountClass
                ' A throwaway account control set up from the district layout produces the
                ' formatted text, so the combo and the MRU list both hold the formatted form.
                SetUpAccountDataEntry(tempAcct, DistRecord)
                tempAcct.SetAccountText = acct
                formattedAcct = tempAcct.GetAccountText(TELTANORAccountClass.AcctLayout.Formatted)
                For i As Integer = 0 To qac.Items.Count - 1
                    listItem = TryCast(qac.Items(i), TELTANORListItem)
                    If listItem IsNot Nothing Then
                        ' An entry matches either the raw or the formatted text, so an account
                        ' already listed in either form is not added again.
                        If listItem.ListItemObject.ToString() = acct OrElse listItem.ListItemObject.ToString() = formattedAcct Then
                            found = True
                            Exit For
                        End If
                    End If
                Next
                If Not found Then
                    ' The new entry is added at the end, every item then shifts down one place,
                    ' and the new one takes index 0. A combo holding [A, B] plus C goes to [A, B,
                    ' C], then [A, A, B], then [C, A, B].
                    qac.AddItem(formattedAcct)
                    newItem = TryCast(qac.Items(qac.Items.Count - 1), TELTANORListItem)
                    For j As Integer = qac.Items.Count - 1 To 1 Step -1
                        prevItem = TryCast(qac.Items(j - 1), TELTANORListItem)
                        qac.Items(j) = prevItem
                    Next
                    qac.Items(0) = newItem
                End If
                Try
                    ' The MRU list is reordered even when the combo already held the account.
                    ' Removing before inserting means a formatted account never appears twice.
                    If __mruAccounts.Contains(formattedAcct) Then
                        __mruAccounts.Remove(formattedAcct)
                    End If
                    __mruAccounts.Insert(0, formattedAcct)
                    ' Each nested Try swallows its own errors, so a failure while notifying forms
                    ' does not undo the MRU update already made.
                    Try
                        ' Every other open maintenance form is told the MRU list changed, with the
                        ' owning form as sender, and the owning form itself is skipped. If the
                        ' combo is not on a form, no form is notified.
                        ownerForm = qac.FindForm()
                        openForms = Application.OpenForms
                        If ownerForm IsNot Nothing AndAlso openForms IsNot Nothing Then
                            For Each frm As Form In openForms
                                If frm IsNot ownerForm Then
                                    Dim maintForm As frmMasterfileMaintenanceFormBase = TryCast(frm, frmMasterfileMaintenanceFormBase)
                                    If maintForm IsNot Nothing Then
                                        maintForm.NotifyAccountsMRUChanged(ownerForm, EventArgs.Empty)
                                    End If
                                End If
                            Next
                        End If
                    Catch ex As Exception

                    End Try
                Catch ex As Exception

                End Try
            Catch ex As Exception

            End Try
        End If
    End Sub ' AddAccountToAccountClassCombo

    Friend Sub AddAccountToGlobalAccountList(ByVal acct As String, ByRef DistRecord As TELTANORSystem.Databases.GLDSYS.DISTRICT)
    End Sub ' AddAccountToGlobalAccountList

    ''' <summary>
    ''' Loads the MRU accounts, newest first, into the control's list. With no MRU entries the
    ''' control is left as it is, and errors are swallowed.
    ''' </summary>
    Friend Sub InitialLoadOfAccountClass(ByRef qac As TELTANORAccountClass)
        Try
            If __mruAccounts Is Nothing OrElse __mruAccounts.Count = 0 Then
                Return
            End If
            qac.LoadList(__mruAccounts.ToArray())
        Catch ex As Exception

        End Try
    End Sub ' InitialLoadOfAccountClass

    ''' <summary>
    ''' Performs the same MRU load as InitialLoadOfAccountClass, including the early return on an
    ''' empty list.
    ''' </summary>
    Friend Sub LoadGridAccountClass(ByRef acctClassCtrl As TELTANORAccountClass)
        Try
            With acctClassCtrl
                If __mruAccounts Is Nothing OrElse __mruAccounts.Count = 0 Then
                    Return
                End If
                .LoadList(__mruAccounts.ToArray())
            End With
        Catch ex As Exception

        End Try
    End Sub ' LoadGridAccountClass

    ''' <summary>
    ''' Copies the same layout as SetUpAccountClass but with lookup disabled. Because the steps run
    ''' inside a Try, the first failure skips every later step, Setup included.
    ''' </summary>
    Friend Sub SetUpAccountDataEntry(ByRef actin As TELTANORAccountClass, ByVal Districtin As TELTANORSystem.Databases.GLDSYS.DISTRICT)
        Try
            actin.FldCount = Districtin.AcNoFields
            For i As Integer = 0 To Districtin.AcNoFields - 1
                actin.FldLen(i) = Districtin.AcFieldLen(i)
                actin.FldDelimiter(i) = CChar(Districtin.AcFieldDelim(i))
                actin.FldNumeric(i) = CBool(IIf(Districtin.AcFieldType(i) = "N", True, False))
            Next
            actin.AcctTitle = Districtin.AcctTitle
            actin.AllowLookUp = False
            actin.DataName = "AccountEntryList" & String.Format("{0:00}", CInt(Districtin.No)) & String.Format("{0:00}", CInt(TELTANORClass.UserYear))
            actin.Setup()
        Catch ex As Exception

        End Try
    End Sub ' SetUpAccountDataEntry


    Friend _DefaultSearchGridAlernatingColor As Color = Color.FromArgb(255, 255, 255, 192)

    Friend SettingsExpandedNodes As String
    Friend SettingsLastSelectedNode As String
    ''' <summary>
    ''' The per-key settings dictionaries are created empty when the module loads, so callers can
    ''' add to them or look them up without a Nothing check.
    ''' </summary>
    Friend SettingsQuikPeekColumnOrderDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekColumnWidthDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekDimensionsDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekDataFormMappingDictionary As New Dictionary(Of String, String)


    Friend _Mode As Program_Modes = Program_Modes.Inspect

    ''' <summary>
    ''' District objects keyed by string, with the dictionary created empty when the module loads.
    ''' </summary>
    Friend _GLDSYSDistrictDictionary As New Dictionary(Of String, GlobalServerCalls.GLDSYSDistrict)
    Public SettingsFavoritesManagerSavedBytesCount As String


    Friend _DefaultGridHighlightBackColor As Color = Color.FromArgb(255, 255, 224, 192)
    Friend _DefaultGridHighlightForeColor As Color = Color.Maroon

    Friend _DefaultHatchColors() As Color = {Color.LightBlue,
                                             Color.LightGreen,
                                             Color.Orange,
                                             Color.LightPink,
                                             Color.Yellow}


    ''' <summary>
    ''' _HatchColors starts as a separate array holding the same five colours as
    ''' _DefaultHatchColors, so changing an element of _HatchColors leaves the defaults intact.
    ''' </summary>
    Friend _HatchColors() As Color = {Color.LightBlue,
                                      Color.LightGreen,
                                      Color.Orange,
                                      Color.LightPink,
                                      Color.Yellow}


#End Region ' Routines

End Module ' modGlobal
