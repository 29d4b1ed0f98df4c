' Declares a Windows Forms window whose menus, toolbars, picture boxes, status label and context
' menus are all held in WithEvents fields. The constructor runs InitializeComponent before any
' other code can reach those fields. Dispose frees the components container before the base form
' releases its own resources. Because the fields are WithEvents, any method in the class with a
' matching Handles clause receives a control's events as soon as the field is assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmTimestamp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigned where it is declared, so every instance carries the same text. ReadOnly means only
    ''' this initializer or a constructor can set it, and the value stays fixed for the life of the
    ''' form.
    ''' </summary>
    Private ReadOnly m_sInitMessage As String = "- ChTimestamp Version 1.0.0.3 -"

    ''' <summary>
    ''' InitializeComponent has to run first. Until it assigns them, every WithEvents control field
    ''' below is Nothing, so touching a control earlier would throw a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs if disposing the container throws.
        ' Without it, the form's own cleanup would be skipped on that path.
        Try
            ' A disposing value of False means the call came from the finalizer, where other
            ' managed objects may already be finalized, so the container is left alone. The
            ' Nothing check covers the case where no component was ever placed in the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form releases its window handle and the controls it owns. The call comes
            ' last so the base class finishes cleanup only after this class's own resources are
            ' gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each assignment to a WithEvents field removes the Handles-clause handlers from the old
    ''' object and attaches them to the new one. Friend scope lets any code in the same assembly
    ''' read or replace these controls.
    ''' </summary>
    Friend WithEvents MnuToolItemRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuToolItemCommand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripCommand As System.Windows.Forms.ToolStrip
    Friend WithEvents TsBtnCommand01 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtnCommand02 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtnCommand03 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtnCommand10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtnCommand09 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtnCommand08 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtnCommand07 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtnCommand06 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtnCommand05 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtnCommand04 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewItemFullName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicChildFolder As System.Windows.Forms.PictureBox
    Friend WithEvents PicFolder As System.Windows.Forms.PictureBox
    Friend WithEvents PicCurrentFolder As System.Windows.Forms.PictureBox
    Friend WithEvents PicParentFolder As System.Windows.Forms.PictureBox
    Friend WithEvents SLblMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsBtnTimeClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents MnuViewItemNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewItemFileName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewItemAttrString As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewItemExtension As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewItemSizeKB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewItemCreationTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewItemSizeB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewItemLastwriteTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewItemLastaccessTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEditItemTextClear As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This context menu and the items that follow have no shown link to a grid. Which control they
    ''' attach to depends on where each menu is assigned as a ContextMenuStrip.
    ''' </summary>
    Friend WithEvents CtxtMnuDgvFile As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxtMnuDgvFileItemDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuDgvFileItemFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuDgvFileItemCreationTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuDgvFileItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxtMnuDgvFileItemLastwriteTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuDgvFileItemLastaccessTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuDgvFileItemTimePaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuDgvFileItemSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxtMnuDgvFileItemRenameExec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuDgvFileItemSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuEditItemSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuEditItemFileDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuToolItemConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuToolItemConfigDeleteMessage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMessageTest As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' The combo box and the button beside it sit on a separate ToolStrip, so they can be shown or
    ''' hidden together as one bar.
    ''' </summary>
    Friend WithEvents TsCboMessageTest As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TsBtnMessageTest As System.Windows.Forms.ToolStripButton
    Friend WithEvents CtxtMnuDgvFileItemSortAscending As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuToolItemConfigDefaultValue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicAllFiles As System.Windows.Forms.PictureBox
    Friend WithEvents MnuToolItemAttributes As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This tool strip holds the attribute text box and its label together with the copy, clear,
    ''' paste, check and protect buttons declared after it.
    ''' </summary>
    Friend WithEvents ToolStripAttributes As System.Windows.Forms.ToolStrip
    Friend WithEvents TsBtnAttrCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtnAttrClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsTxtAttrString As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TsBtnAttrPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtnAttrCheck As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBtnAttrProtect As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsLblAttrString As System.Windows.Forms.ToolStripLabel
    Friend WithEvents CtxtMnuDgvFileItemAttrPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuToolItemConfigPasteLastwriteTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuDgvFileItemTimeCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuDgvFileItemAttrCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuDgvFileItemSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CtxtMnuDgvFileItemLastwriteTimePaste As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each of these ContextMenuStrip fields is a separate popup. Its items are declared as their
    ''' own fields, so each item can have its own Click handler.
    ''' </summary>
    Friend WithEvents CtxtMnuTimestamp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TsBtnRenameClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents CtxtMnuTimestampCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuTimestampClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuRename As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxtMnuRenameClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuAttributes As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CtxtMnuAttributesCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CtxtMnuAttributesClear As System.Windows.Forms.ToolStripMenuItem

End Class
