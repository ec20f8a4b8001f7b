' Declares the designer-side part of a base Windows form that implements IDataForm, with its four
' IDataForm events, placeholder text constants, and fields for the current masterfile record and
' its clone, the calling form and node, and attachment access. It also holds state shared by every
' instance: one form dictionary keyed by string, and two stock images.
Imports TELTANORSystem.TELTANORNetDatabases.MasterfileTable
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetDatabases.GridDefaultsTable
Imports TELTANORSystem.WCFServices.Wrappers
Imports TELTANORSystem.WCFServices.Wrappers.MarshallerObjects

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMasterfileMaintenanceFormBase
    Inherits System.Windows.Forms.Form
    Implements IDataForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing check releases the designer components only on an explicit Dispose and not
        ' during finalization; components stays Nothing when the designer added none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tsbAttachments As ToolStripButton
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents tsmAttachments As ToolStripMenuItem

#Region "IDataForm Events"
    ''' <summary>
    ''' The form raises these through the IDataForm contract, so callers can subscribe through the
    ''' interface without knowing the concrete form.
    ''' </summary>
    Public Event DataFormClosed As IDataForm.DataFormClosedEventHandler Implements IDataForm.DataFormClosed
    Public Event DataFormClosing As IDataForm.DataFormClosingEventHandler Implements IDataForm.DataFormClosing
    Public Event DataFormShown As IDataForm.DataFormShownEventHandler Implements IDataForm.DataFormShown
    Public Event DataObjectChanged As IDataForm.DataObjectChangedEventHandler Implements IDataForm.DataObjectChanged
#End Region

#Region "CONSTANTS"
    ''' <summary>
    ''' These are Protected, so derived forms share the same question-mark placeholders.
    ''' </summary>
    Protected Const STR_NULL_ID As String = "????????"
    Protected Const STR_NULL_DATE As String = "??/??/??"
    Protected Const STR_NULL_TIME As String = "??:??:??"

#End Region

#Region "CLASS LEVEL FIELDS"

    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    Private _currMasterfileRecord As MasterfileRecordBase
    Private _currClonedMasterfileRecord As MasterfileRecordBase
    Private _currCallingForm As Form
    Private _currCallingNode As LinkNode
    Private _currControlsOnForm As ArrayList

    Protected _CurrAttachmentAccess As AttachmentsManager.AttachmentAccess
    Private _IsClosing As Boolean
    Private _SkipAskingForSavedChanges As Boolean

    ''' <summary>
    ''' Shared and ReadOnly, so one dictionary serves this form and every derived form, and the
    ''' reference can't be replaced, though entries can still be added or removed.
    ''' </summary>
    Private Shared ReadOnly _loadedMaintenanceFormsDictionary As New Dictionary(Of String, frmMasterfileMaintenanceFormBase)()

    ''' <summary>
    ''' Both images are built once, when the type is first used, by converting a looked-up icon to a
    ''' bitmap, and all instances share them.
    ''' </summary>
    Protected Shared _imageInspectStock As Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap()
    Protected Shared _imageTrackStock As Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap()

#End Region

End Class
