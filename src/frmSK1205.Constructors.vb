Imports TELTANORNetDatabases.DatabasesDataSet

Partial Public Class frmSK1205
    Inherits VirtualReportForm

    ''' <summary>
    ''' MyBase.New must stay the first statement. The WithEvents controls stay Nothing until
    ''' InitializeComponent assigns them, so PeformStartupChores has to follow that call if it
    ''' touches any control.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' DO PROGRAM SPECIFIC STARTUP CHORES THAT ARE COMMON TO ALL VARIATIONS OF THIS FORM
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Mirrors the constructor above without a reference node. Both must keep the same order of
    ''' steps, so a startup step added to one belongs in the other.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' DO PROGRAM SPECIFIC STARTUP CHORES THAT ARE COMMON TO ALL VARIATIONS OF THIS FORM
        PeformStartupChores()
    End Sub

End Class
