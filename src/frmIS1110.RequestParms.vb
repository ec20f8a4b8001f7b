Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports TELTANORNetDatabases
Imports QSSNETBase
Imports QSSNETControls
Imports QSSNETShared
Imports System.Windows.Forms
Imports TELTANORNetWcfServicesWrapper.Resources.ResourceHelper

Partial Public Class frmIS1110
    Inherits VirtualReportForm


    Partial Public Class IS1110RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' The fiscal year is kept as free text, and the setter stores any string, including
        ''' Nothing or an empty value, without checking its format.
        ''' </summary>
        Public Property FY As String
            Get
                Return _FY
            End Get
            Set(value As String)
                _FY = value
            End Set
        End Property

        ''' <summary>
        ''' The title passes straight through to its backing field, so the getter returns whatever
        ''' was last assigned.
        ''' </summary>
        Public Property ReportTitle As String
            Get
                Return _reportTitle
            End Get
            Set(value As String)
                _reportTitle = value
            End Set
        End Property

        ''' <summary>
        ''' The site number is held as a string, so leading zeros are kept, and nothing is looked up
        ''' or validated on assignment.
        ''' </summary>
        Public Property SiteNumber As String
            Get
                Return _siteNumber
            End Get
            Set(value As String)
                _siteNumber = value
            End Set
        End Property

        ''' <summary>
        ''' Only the file name is held here; this class never opens, creates or checks the file.
        ''' </summary>
        Public Property StreamFile As String
            Get
                Return _streamFile
            End Get
            Set(value As String)
                ' Each assignment replaces the stored name outright.
                _streamFile = value
            End Set
        End Property
    End Class


End Class
