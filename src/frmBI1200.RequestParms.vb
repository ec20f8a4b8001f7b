' Holds the parameters for one BI1200 report request and turns them into a single fixed-width
' request string. The constructor seeds the district, logon warehouse, logon fiscal year and job
' warehouse, and the caller sets the remaining properties afterwards. ToString then writes every
' field in one fixed order, padding or converting each to its slot, so a value's position in the
' string depends on that order and on the width of every earlier field. The properties are plain
' get/set accessors with no checks or conversions.
Option Strict Off
Option Explicit On

Imports System.Text
Imports TalveVo.TELTANORMsgBox
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmBI1200
	Inherits TalveVo.VirtualReportForm

	Partial Public Class BI1200RequestParms
		Implements IReportRequestParms


		Sub New(dist As String, logonWH As String, logonFY As String, jobWH As String)
			Me.Dist = dist
			Me.LogonWH = logonWH
			Me.LogonFY = logonFY
			' The year to process starts as the logon year and keeps that value unless a caller
			' sets FYToProcess later.
			Me.FYToProcess = Me.LogonFY
			Me.JobWH = jobWH
		End Sub

		''' <summary>
		''' Appends the fields in a fixed sequence; moving, adding or resizing any field shifts
		''' every later position in the result.
		''' </summary>
		Public Overloads Function ToString() As String Implements IReportRequestParms.ToString
			Dim sb As New StringBuilder(SIZE)

			With sb
				' The district uses a width of 3 filled with "0"c, while the warehouse, issue,
				' line, item, site and title fields use space fill.
				.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
				.Append(GetFixedLengthString(Me.LogonWH, 2, " "c, True))
				.Append(getFullYear(Me.LogonFY))
				.Append(GetFixedLengthString(Me.JobWH, 2, " "c, True))
				.Append(getCCYYMMDDStringFromDate(Me.FromDate))
				.Append(getCCYYMMDDStringFromDate(Me.ToDate))
				.Append(getFullYear(Me.FYToProcess))
				.Append(GetFixedLengthString(Me.IssueNoFrom, 6, " "c, True))
				.Append(GetFixedLengthString(Me.IssueNoTo, 6, " "c, True))
				.Append(GetFixedLengthString(Me.LineNo, 4, " "c, True))
				' Reads exactly indexes 0 to 9, so SkNos must hold at least 10 elements or this
				' throws; each slot is 6 wide, giving 60 characters.
				For i As Integer = 0 To 9
					.Append(GetFixedLengthString(Me.SkNos(i), 6, " "c, True))
				Next
				' SiteFlag is appended unpadded, so its length must already match its slot or
				' every later field moves.
				.Append(Me.SiteFlag)
				' SiteNos likewise needs at least 10 elements; 10 slots of 4 give 40 characters.
				For i As Integer = 0 To 9
					.Append(GetFixedLengthString(Me.SiteNos(i), 4, " "c, True))
				Next
				' SortFlag and ReportFlag are also appended raw, with no width enforced.
				.Append(Me.SortFlag)
				.Append(Me.ReportFlag)
				.Append(BooleanToHPYesNo(Me.PrintBI, False))
				' The title is forced to 30 characters, so longer or shorter titles still occupy
				' one 30-character slot.
				.Append(GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
				.Append(getFullYear(Me.BaseFY))
				' "XX" is treated as having no second year, and "0000" is written in its slot
				' instead of a converted year.
				If Me.SecondFY = "XX" Then
					.Append("0000")
				Else
					.Append(getFullYear(Me.SecondFY))
				End If
			End With

			Return sb.ToString()
		End Function

		Public Property Dist() As String
			Get
				Return _dist
			End Get
			Set(value As String)
				_dist = value
			End Set
		End Property

		Public Property FromDate() As Date
			Get
				Return _fromDate
			End Get
			Set(value As Date)
				_fromDate = value
			End Set
		End Property

		Public Property FYToProcess() As String
			Get
				Return _FYToProcess
			End Get
			Set(value As String)
				_FYToProcess = value
			End Set
		End Property

		Public Property IssueNoFrom() As String
			Get
				Return _issueNoFrom
			End Get
			Set(value As String)
				_issueNoFrom = value
			End Set
		End Property

		Public Property IssueNoTo() As String
			Get
				Return _issueNoTo
			End Get
			Set(value As String)
				_issueNoTo = value
			End Set
		End Property

		Public Property LineNo() As String
			Get
				Return _lineNo
			End Get
			Set(value As String)
				_lineNo = value
			End Set
		End Property

		Public Property LogonWH() As String
			Get
				Return _logonWH
			End Get
			Set(value As String)
				_logonWH = value
			End Set
		End Property

		Public Property ReportFlag() As String
			Get
				Return _reportFlag
			End Get
			Set(value As String)
				_reportFlag = value
			End Set
		End Property

		Public Property ReportTitle() As String
			Get
				Return _reportTitle
			End Get
			Set(value As String)
				_reportTitle = value
			End Set
		End Property

		Public Property SecondFY() As String
			Get
				Return _secondFY
			End Get
			Set(value As String)
				_secondFY = value
			End Set
		End Property

		Public Property LogonFY() As String
			Get
				Return _logonFY
			End Get
			Set(value As String)
				_logonFY = value
			End Set
		End Property

		Public Property PrintBI() As Boolean
			Get
				Return _printBI
			End Get
			Set(value As Boolean)
				_printBI = value
			End Set
		End Property

		Public Property JobWH() As String
			Get
				Return _jobWH
			End Get
			Set(value As String)
				_jobWH = value
			End Set
		End Property

		Public Property BaseFY() As String
			Get
				Return _baseFY
			End Get
			Set(value As String)
				_baseFY = value
			End Set
		End Property

		Public Property SiteFlag() As String
			Get
				Return _siteFlag
			End Get
			Set(value As String)
				_siteFlag = value
			End Set
		End Property

		Public Property SiteNos() As String()
			Get
				Return _siteNos
			End Get
			Set(value As String())
				_siteNos = value
			End Set
		End Property

		Public Property SkNos() As String()
			Get
				Return _skNos
			End Get
			Set(value As String())
				_skNos = value
			End Set
		End Property

		Public Property SortFlag() As String
			Get
				Return _sortFlag
			End Get
			Set(value As String)
				_sortFlag = value
			End Set
		End Property

		Public Property ToDate() As Date
			Get
				Return _toDate
			End Get
			Set(value As Date)
				_toDate = value
			End Set
		End Property

	End Class

End Class
