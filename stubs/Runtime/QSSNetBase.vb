' Stand-in for the maker's framework: the older QSSSystem.QSSNetBase names (QSSGlobal, QSSClass,
' CoreRoutines, QSSFormPrinter, QSSIconConstants, modGlobal) that forward to the TELTANOR ones.

Imports TELTANORSystem.TELTANORNetBase

Namespace QSSSystem.QSSNetBase

    ''' <summary>The older name of TELTANORGlobal.</summary>
    Public Module QSSGlobal

        Public Function GetQSSIcon(ByVal iconName As String) As Icon
            Return TELTANORGlobal.GetTELTANORIcon(iconName)
        End Function

        Public Sub ShowStatus(ByVal message As String)
            TELTANORGlobal.ShowStatus(message)
        End Sub

        Public ReadOnly Property QSSPathDataQCCUser() As String
            Get
                Return TELTANORGlobal.TELTANORPathDataQCCUser
            End Get
        End Property

    End Module

    ''' <summary>The older name of TELTANORClass.</summary>
    Public Module QSSClass

        Public ReadOnly Property UserDiNo() As String
            Get
                Return TELTANORClass.UserDiNo
            End Get
        End Property

        Public ReadOnly Property UserYear() As String
            Get
                Return TELTANORClass.UserYear
            End Get
        End Property

    End Module

    ''' <summary>The older name of TELTANORSystem.TELTANORNetBase.CoreRoutines.</summary>
    Public Module CoreRoutines

        Public Function GetFixedLengthString(ByVal value As Object, ByVal length As Integer, Optional ByVal padChar As Char = " "c, Optional ByVal leftJustify As Object = Nothing) As String
            Return TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(value, length, padChar, leftJustify)
        End Function

        ''' <summary>A date as MM/dd/yyyy; Nothing for a zero date.</summary>
        Public Function GetDateInStandardQSSFomat(ByVal d As Date) As String
            If d.isZeroDate() Then Return Nothing
            Return Format(d, "MM/dd/yyyy")
        End Function

    End Module

    ''' <summary>The older name of TELTANORFormPrinter.</summary>
    Public Module QSSFormPrinter

        Public Sub PrintForm(ByVal theForm As Form, ByVal showPrintDialog As Boolean, ByVal fitToPage As Boolean)
            TELTANORFormPrinter.PrintForm(theForm, showPrintDialog, fitToPage)
        End Sub

    End Module

    ''' <summary>The names of the framework icons, for GetQSSIcon.</summary>
    Public Module QSSIconConstants

        Public ReadOnly Property icoUP24() As String
            Get
                Return "icoUP24"
            End Get
        End Property

        Public ReadOnly Property icoDOWN24() As String
            Get
                Return "icoDOWN24"
            End Get
        End Property

        Public ReadOnly Property icoBINOCULRGO124() As String
            Get
                Return "icoBINOCULRGO124"
            End Get
        End Property

        Public ReadOnly Property icoDELETE24() As String
            Get
                Return "icoDELETE24"
            End Get
        End Property

        Public ReadOnly Property icoDOCNOACCESS24() As String
            Get
                Return "icoDOCNOACCESS24"
            End Get
        End Property

        Public ReadOnly Property icoDOCOPTIONS24() As String
            Get
                Return "icoDOCOPTIONS24"
            End Get
        End Property

        Public ReadOnly Property icoDOCRIGHTGREEN24() As String
            Get
                Return "icoDOCRIGHTGREEN24"
            End Get
        End Property

        Public ReadOnly Property icoQUICKADD24() As String
            Get
                Return "icoQUICKADD24"
            End Get
        End Property

    End Module

    ''' <summary>Global constants of the older framework.</summary>
    Public Module modGlobal

        ''' <summary>How a form may touch its data.</summary>
        Public Enum DataModificationModes
            mdmInquire = 0
            mdmAdd = 1
            mdmChange = 2
            mdmDelete = 3
        End Enum

    End Module

End Namespace
