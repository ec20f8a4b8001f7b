Partial Public Class frmIS1110
    Inherits VirtualReportForm
#Region "Windows Form Designer generated code "
#End Region
End Class
