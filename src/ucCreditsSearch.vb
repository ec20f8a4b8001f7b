' Designer-held half of a Windows Forms user control: it releases the designer's component
' container on disposal and declares the grid columns, caption label and context menu as
' WithEvents fields. It also holds per-instance state for the current issue, issue item and stock
' records, plus two icon bitmaps shared by every instance.
Imports TELTANORSystem
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Security
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Windows
Imports TELTANORSystem.GUI.Framework
Imports TELTANORSystem.GUI.Components
Imports TELTANORSystem.Forms
Imports TELTANORSystem.DataClasses
Imports TELTANORSystem.Framework

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCreditsSearch
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base control is disposed even if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components
            ' must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base UserControl disposal releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the columns WithEvents lets handlers elsewhere in the class attach to them with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents colCredited As DataGridViewTextBoxColumn
    Friend WithEvents colNetQtyIssued As DataGridViewTextBoxColumn
    Friend WithEvents colAddedBy As DataGridViewTextBoxColumn
    Friend WithEvents colDateAdded As DataGridViewTextBoxColumn
    Friend WithEvents colChangedBy As DataGridViewTextBoxColumn
    Friend WithEvents colDateChanged As DataGridViewTextBoxColumn
    Friend WithEvents colTimeStamp As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As DataGridViewTextBoxColumn
    Friend WithEvents lblCaption As Label
    ''' <summary>
    ''' The menu item below belongs to this context menu strip, which the designer links to its
    ''' owning control.
    ''' </summary>
    Friend WithEvents cmsContext2 As ContextMenuStrip
    Friend WithEvents tsmChangeDescription As ToolStripMenuItem

#Region "Class-scope Declarations"
    Private _callingNode As LinkNode
    ''' <summary>
    ''' This field and the two below hold the records currently being worked on.
    ''' </summary>
    Private _currRecord As MasterfileBroker.ISSUE_ITEMRecord
    Private _currIssueRecord As MasterfileBroker.ISSUERecord
    Private _currStockItem As MasterfileBroker.STOCKRecord

    ''' <summary>
    ''' The array has no declared size, so it stays Nothing until it is allocated.
    ''' </summary>
    Private _ImageToBeLoaded() As Image

    ''' <summary>
    ''' Like any Boolean field, this starts as False for each new instance.
    ''' </summary>
    Private TabPressedOnIssueNo As Boolean

    ''' <summary>
    ''' Shared fields are set up once, when the type is first used, and every instance shows the
    ''' same Bitmap. Disposing it from one instance would therefore affect all the others.
    ''' </summary>
    Private Shared _imageInspectStock As Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
    Private Shared _imageTrackStock As Image = TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap

#End Region

End Class
