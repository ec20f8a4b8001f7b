' Holds the parameter values for one report request as a nested class that implements
' IReportRequestParms, so the form can pass a single object to whatever consumes that interface.
' Every property is a plain get/set pair over its own backing field, with no validation,
' defaulting or conversion. A value therefore reaches the consumer exactly as the caller set it,
' including Nothing. The only derived member is DisplayableDescription, which reads through to
' ReportTitle. The array-typed properties store and return the caller's array reference, so the
' caller and this object share the same elements.
Imports System.Data.SqlClient

Imports TELTANORNetDatabases.ADODB
Imports TELTANORNetDatabases.QSSDB
Imports TELTANORNetDatabases.SQLServerDBStoredProcedure
Imports TELTANORNetDatabases.SQLServerDBParameter

Imports TELTANORNetWcfServicesWrapper.TELTANORWcfServicesWrapper

Imports QSSNETBase.MiscF
Imports QSSNETBase.MiscFileF.MiscF
Imports QSSNETBase.Shared
Imports QSSNETBase.OleDBUtils
Imports QSSNETBase.SQLUtils

Imports QSSNETControls.ControlsF
Imports QSSNETControls.ControlsF.ControlsF


Partial Public Class frmPL0100
    Inherits VirtualReportForm

#Region "Structures"

    Partial Public Class PL0100RequestParms
        Implements IReportRequestParms

#Region "Private Fields"

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' Flags are independent Booleans; nothing here enforces a combination, such as requiring
        ''' PrintIssueItemListFlag before the issue-item-list options apply.
        ''' </summary>
        Public Property IssueItemListStockFlag As Boolean
            Get
                Return _issueItemListStockFlag
            End Get
            Set(value As Boolean)
                _issueItemListStockFlag = value
            End Set
        End Property

        Public Property IssueItemListWHLocatorFlag As Boolean
            Get
                Return _issueItemListWHLocatorFlag
            End Get
            Set(value As Boolean)
                _issueItemListWHLocatorFlag = value
            End Set
        End Property

        ''' <summary>
        ''' Stored exactly as given; this class does not change it when other flags change.
        ''' </summary>
        Public Property ModifiedPickListItemsFlag As Boolean
            Get
                Return _modifiedPickListItemsFlag
            End Get
            Set(value As Boolean)
                _modifiedPickListItemsFlag = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as text with no trimming or format check, so " 42" and "42" stay distinct values.
        ''' </summary>
        Public Property PLNo As String
            Get
                Return _PLNo
            End Get
            Set(value As String)
                _PLNo = value
            End Set
        End Property

        Public Property PLTemplate As String
            Get
                Return _PLTemplate
            End Get
            Set(value As String)
                _PLTemplate = value
            End Set
        End Property

        Public Property PrintIssueItemListFlag As Boolean
            Get
                Return _printIssueItemListFlag
            End Get
            Set(value As Boolean)
                _printIssueItemListFlag = value
            End Set
        End Property

        ''' <summary>
        ''' Has no field of its own, so it always equals the current ReportTitle. Setting
        ''' ReportTitle to "Daily" makes this return "Daily" on the next read.
        ''' </summary>
        Public ReadOnly Property DisplayableDescription() As String
            Get
                DisplayableDescription = ReportTitle
            End Get
        End Property

        Public Property ReportTitle() As String
            Get
                Return _reportTitle
            End Get
            Set(value As String)
                _reportTitle = value
            End Set
        End Property

        ''' <summary>
        ''' The getter hands back the same array object it was given, not a copy. A caller that
        ''' edits an element after assigning it changes what this request later reports. An unset or
        ''' Nothing array comes back as Nothing, so readers must check before iterating.
        ''' </summary>
        Public Property RouteNumbers() As String()
            Get
                Return _routeNumbers
            End Get
            Set(value As String())
                _routeNumbers = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as String although named a flag, so consumers compare its text rather than
        ''' testing it as True or False.
        ''' </summary>
        Public Property SiteFlag() As String
            Get
                Return _siteFlag
            End Get
            Set(value As String)
                _siteFlag = value
            End Set
        End Property

        Public Property SiteNumbers() As String()
            Get
                Return _siteNumbers
            End Get
            Set(value As String())
                _siteNumbers = value
            End Set
        End Property

        Public Property StartDate() As Date
            Get
                Return _startDate
            End Get
            Set(value As Date)
                _startDate = value
            End Set
        End Property

        ''' <summary>
        ''' Like the other array properties, it shares the assigned array reference.
        ''' </summary>
        Public Property StockClasses() As String()
            Get
                Return _stockClasses
            End Get
            Set(value As String())
                _stockClasses = value
            End Set
        End Property

        Public Property StockNumbers() As String()
            Get
                Return _stockNumbers
            End Get
            Set(value As String())
                _stockNumbers = value
            End Set
        End Property

        Public Property StockSummaryPrintFlag() As Boolean
            Get
                Return _stockSummaryPrintFlag
            End Get
            Set(value As Boolean)
                _stockSummaryPrintFlag = value
            End Set
        End Property

        ''' <summary>
        ''' The sort order is free text; this class accepts any string and leaves its meaning to the
        ''' consumer.
        ''' </summary>
        Public Property StockSummarySortOrder() As String
            Get
                Return _stockSummarySortOrder
            End Get
            Set(value As String)
                _stockSummarySortOrder = value
            End Set
        End Property

        ''' <summary>
        ''' A String rather than a Boolean, unlike StockSummaryPrintFlag and
        ''' StockSummaryWHLocatorFlag beside it.
        ''' </summary>
        Public Property StockSummarySubtotalFlag() As String
            Get
                Return _stockSummarySubtotalFlag
            End Get
            Set(value As String)
                _stockSummarySubtotalFlag = value
            End Set
        End Property

        Public Property StockSummaryWHLocatorFlag() As Boolean
            Get
                Return _stockSummaryWHLocatorFlag
            End Get
            Set(value As Boolean)
                _stockSummaryWHLocatorFlag = value
            End Set
        End Property

        ''' <summary>
        ''' Stored verbatim with no lookup or validation against known values.
        ''' </summary>
        Public Property WH() As String
            Get
                Return _WH
            End Get
            Set(value As String)
                _WH = value
            End Set
        End Property

#End Region

    End Class

#End Region

End Class
