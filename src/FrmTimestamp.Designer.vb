Partial Class FrmTimestamp
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは、Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTimestamp))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.SLblMessage = New System.Windows.Forms.ToolStripStatusLabel
        Me.SProDgvFileLoop = New System.Windows.Forms.ToolStripProgressBar
        Me.SBtnWarning = New System.Windows.Forms.ToolStripSplitButton
        Me.SBtnCritical = New System.Windows.Forms.ToolStripSplitButton
        Me.SBtnInformation = New System.Windows.Forms.ToolStripSplitButton
        Me.SBtnNoAction = New System.Windows.Forms.ToolStripSplitButton
        Me.SBtnSuccess = New System.Windows.Forms.ToolStripSplitButton
        Me.SBtnSerious = New System.Windows.Forms.ToolStripSplitButton
        Me.MnuMain = New System.Windows.Forms.MenuStrip
        Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuFileItemQuit = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEditItemTextClear = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuEditItemSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuEditItemFileDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewItemNo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewItemAttrString = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewItemFileName = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewItemExtension = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewItemFullName = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewItemSizeB = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewItemSizeKB = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewItemCreationTime = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewItemLastwriteTime = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewItemLastaccessTime = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuTool = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuToolItemTimestamp = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuToolItemRename = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuToolItemAttributes = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuToolItemCommand = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuToolItemConfig = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuToolItemConfigPasteLastwriteTime = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuToolItemConfigDefaultValue = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuToolItemConfigDeleteMessage = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuHelpItemVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.ToolStripFolder = New System.Windows.Forms.ToolStrip
        Me.TsCboFolder = New System.Windows.Forms.ToolStripComboBox
        Me.TsBtnOpenFolder = New System.Windows.Forms.ToolStripButton
        Me.TsBtnGoToParentFolder = New System.Windows.Forms.ToolStripButton
        Me.TsBtnRefreshFolder = New System.Windows.Forms.ToolStripButton
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.PicAllFiles = New System.Windows.Forms.PictureBox
        Me.PicFolder = New System.Windows.Forms.PictureBox
        Me.PicCurrentFolder = New System.Windows.Forms.PictureBox
        Me.PicParentFolder = New System.Windows.Forms.PictureBox
        Me.PicChildFolder = New System.Windows.Forms.PictureBox
        Me.DgvFile = New System.Windows.Forms.DataGridView
        Me.CtxtMnuDgvFile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxtMnuDgvFileItemSortAscending = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuDgvFileItemSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CtxtMnuDgvFileItemTimeCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuDgvFileItemAttrCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuDgvFileItemSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CtxtMnuDgvFileItemFile = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuDgvFileItemCreationTime = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuDgvFileItemLastwriteTime = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuDgvFileItemLastaccessTime = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuDgvFileItemSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CtxtMnuDgvFileItemLastwriteTimePaste = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuDgvFileItemTimePaste = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuDgvFileItemRenameExec = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuDgvFileItemAttrPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuDgvFileItemSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.CtxtMnuDgvFileItemDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.TxtMessage = New System.Windows.Forms.TextBox
        Me.ToolStripTimestamp = New System.Windows.Forms.ToolStrip
        Me.CtxtMnuTimestamp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxtMnuTimestampCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuTimestampClear = New System.Windows.Forms.ToolStripMenuItem
        Me.TsBtnTimeCopy = New System.Windows.Forms.ToolStripButton
        Me.TsBtnTimeClear = New System.Windows.Forms.ToolStripButton
        Me.TsLblCreationTime = New System.Windows.Forms.ToolStripLabel
        Me.TsTxtCreationTime = New System.Windows.Forms.ToolStripTextBox
        Me.TsLblLastwriteTime = New System.Windows.Forms.ToolStripLabel
        Me.TsTxtLastwriteTime = New System.Windows.Forms.ToolStripTextBox
        Me.TsLblLastaccessTime = New System.Windows.Forms.ToolStripLabel
        Me.TsTxtLastaccessTime = New System.Windows.Forms.ToolStripTextBox
        Me.TsBtnTimePaste = New System.Windows.Forms.ToolStripButton
        Me.TsBtnTimeCheck = New System.Windows.Forms.ToolStripButton
        Me.TsBtnTimeProtect = New System.Windows.Forms.ToolStripButton
        Me.ToolStripRename = New System.Windows.Forms.ToolStrip
        Me.CtxtMnuRename = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxtMnuRenameClear = New System.Windows.Forms.ToolStripMenuItem
        Me.TsBtnRenameClear = New System.Windows.Forms.ToolStripButton
        Me.TsLblRenameFirst = New System.Windows.Forms.ToolStripLabel
        Me.TsTxtRenameFirst = New System.Windows.Forms.ToolStripTextBox
        Me.TsLblRenameLength = New System.Windows.Forms.ToolStripLabel
        Me.TsTxtRenameLength = New System.Windows.Forms.ToolStripTextBox
        Me.TsLblRenameStart = New System.Windows.Forms.ToolStripLabel
        Me.TsTxtRenameStart = New System.Windows.Forms.ToolStripTextBox
        Me.TsLblRenameStep = New System.Windows.Forms.ToolStripLabel
        Me.TsTxtRenameStep = New System.Windows.Forms.ToolStripTextBox
        Me.TsBtnRenameExec = New System.Windows.Forms.ToolStripButton
        Me.TsBtnRenameCheck = New System.Windows.Forms.ToolStripButton
        Me.TsBtnRenameProtect = New System.Windows.Forms.ToolStripButton
        Me.ToolStripAttributes = New System.Windows.Forms.ToolStrip
        Me.CtxtMnuAttributes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CtxtMnuAttributesCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.CtxtMnuAttributesClear = New System.Windows.Forms.ToolStripMenuItem
        Me.TsBtnAttrCopy = New System.Windows.Forms.ToolStripButton
        Me.TsBtnAttrClear = New System.Windows.Forms.ToolStripButton
        Me.TsLblAttrString = New System.Windows.Forms.ToolStripLabel
        Me.TsTxtAttrString = New System.Windows.Forms.ToolStripTextBox
        Me.TsBtnAttrPaste = New System.Windows.Forms.ToolStripButton
        Me.TsBtnAttrCheck = New System.Windows.Forms.ToolStripButton
        Me.TsBtnAttrProtect = New System.Windows.Forms.ToolStripButton
        Me.ToolStripCommand = New System.Windows.Forms.ToolStrip
        Me.TsBtnCommand01 = New System.Windows.Forms.ToolStripButton
        Me.TsBtnCommand02 = New System.Windows.Forms.ToolStripButton
        Me.TsBtnCommand03 = New System.Windows.Forms.ToolStripButton
        Me.TsBtnCommand04 = New System.Windows.Forms.ToolStripButton
        Me.TsBtnCommand05 = New System.Windows.Forms.ToolStripButton
        Me.TsBtnCommand06 = New System.Windows.Forms.ToolStripButton
        Me.TsBtnCommand07 = New System.Windows.Forms.ToolStripButton
        Me.TsBtnCommand08 = New System.Windows.Forms.ToolStripButton
        Me.TsBtnCommand09 = New System.Windows.Forms.ToolStripButton
        Me.TsBtnCommand10 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripMessageTest = New System.Windows.Forms.ToolStrip
        Me.TsCboMessageTest = New System.Windows.Forms.ToolStripComboBox
        Me.TsBtnMessageTest = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1.SuspendLayout()
        Me.MnuMain.SuspendLayout()
        Me.ToolStripFolder.SuspendLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PicAllFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCurrentFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicParentFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicChildFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CtxtMnuDgvFile.SuspendLayout()
        Me.ToolStripTimestamp.SuspendLayout()
        Me.CtxtMnuTimestamp.SuspendLayout()
        Me.ToolStripRename.SuspendLayout()
        Me.CtxtMnuRename.SuspendLayout()
        Me.ToolStripAttributes.SuspendLayout()
        Me.CtxtMnuAttributes.SuspendLayout()
        Me.ToolStripCommand.SuspendLayout()
        Me.ToolStripMessageTest.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SLblMessage, Me.SProDgvFileLoop, Me.SBtnWarning, Me.SBtnCritical, Me.SBtnInformation, Me.SBtnNoAction, Me.SBtnSuccess, Me.SBtnSerious})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(872, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SLblMessage
        '
        Me.SLblMessage.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SLblMessage.Name = "SLblMessage"
        Me.SLblMessage.Size = New System.Drawing.Size(123, 17)
        Me.SLblMessage.Text = "メッセージ表示領域"
        '
        'SProDgvFileLoop
        '
        Me.SProDgvFileLoop.Name = "SProDgvFileLoop"
        Me.SProDgvFileLoop.Size = New System.Drawing.Size(200, 16)
        '
        'SBtnWarning
        '
        Me.SBtnWarning.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SBtnWarning.Image = CType(resources.GetObject("SBtnWarning.Image"), System.Drawing.Image)
        Me.SBtnWarning.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SBtnWarning.Name = "SBtnWarning"
        Me.SBtnWarning.Size = New System.Drawing.Size(32, 20)
        Me.SBtnWarning.Visible = False
        '
        'SBtnCritical
        '
        Me.SBtnCritical.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SBtnCritical.Image = CType(resources.GetObject("SBtnCritical.Image"), System.Drawing.Image)
        Me.SBtnCritical.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SBtnCritical.Name = "SBtnCritical"
        Me.SBtnCritical.Size = New System.Drawing.Size(32, 20)
        Me.SBtnCritical.Visible = False
        '
        'SBtnInformation
        '
        Me.SBtnInformation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SBtnInformation.Image = CType(resources.GetObject("SBtnInformation.Image"), System.Drawing.Image)
        Me.SBtnInformation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SBtnInformation.Name = "SBtnInformation"
        Me.SBtnInformation.Size = New System.Drawing.Size(32, 20)
        Me.SBtnInformation.Visible = False
        '
        'SBtnNoAction
        '
        Me.SBtnNoAction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SBtnNoAction.Image = CType(resources.GetObject("SBtnNoAction.Image"), System.Drawing.Image)
        Me.SBtnNoAction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SBtnNoAction.Name = "SBtnNoAction"
        Me.SBtnNoAction.Size = New System.Drawing.Size(32, 20)
        Me.SBtnNoAction.Visible = False
        '
        'SBtnSuccess
        '
        Me.SBtnSuccess.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SBtnSuccess.Image = CType(resources.GetObject("SBtnSuccess.Image"), System.Drawing.Image)
        Me.SBtnSuccess.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SBtnSuccess.Name = "SBtnSuccess"
        Me.SBtnSuccess.Size = New System.Drawing.Size(32, 20)
        Me.SBtnSuccess.Visible = False
        '
        'SBtnSerious
        '
        Me.SBtnSerious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SBtnSerious.Image = CType(resources.GetObject("SBtnSerious.Image"), System.Drawing.Image)
        Me.SBtnSerious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SBtnSerious.Name = "SBtnSerious"
        Me.SBtnSerious.Size = New System.Drawing.Size(32, 20)
        Me.SBtnSerious.Visible = False
        '
        'MnuMain
        '
        Me.MnuMain.Dock = System.Windows.Forms.DockStyle.None
        Me.MnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.MnuEdit, Me.MnuView, Me.MnuTool, Me.MnuHelp})
        Me.MnuMain.Location = New System.Drawing.Point(0, 0)
        Me.MnuMain.Name = "MnuMain"
        Me.MnuMain.Size = New System.Drawing.Size(872, 24)
        Me.MnuMain.TabIndex = 0
        Me.MnuMain.Text = "MenuStrip1"
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFileItemQuit})
        Me.MnuFile.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MnuFile.Name = "MnuFile"
        Me.MnuFile.Size = New System.Drawing.Size(76, 20)
        Me.MnuFile.Text = "ファイル(&F)"
        '
        'MnuFileItemQuit
        '
        Me.MnuFileItemQuit.Name = "MnuFileItemQuit"
        Me.MnuFileItemQuit.Size = New System.Drawing.Size(116, 22)
        Me.MnuFileItemQuit.Text = "終了(&X)"
        '
        'MnuEdit
        '
        Me.MnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuEditItemTextClear, Me.MnuEditItemSeparator1, Me.MnuEditItemFileDelete})
        Me.MnuEdit.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MnuEdit.Name = "MnuEdit"
        Me.MnuEdit.Size = New System.Drawing.Size(60, 20)
        Me.MnuEdit.Text = "編集(&E)"
        '
        'MnuEditItemTextClear
        '
        Me.MnuEditItemTextClear.Name = "MnuEditItemTextClear"
        Me.MnuEditItemTextClear.Size = New System.Drawing.Size(197, 22)
        Me.MnuEditItemTextClear.Text = "ログテキスト初期化(&C)"
        '
        'MnuEditItemSeparator1
        '
        Me.MnuEditItemSeparator1.Name = "MnuEditItemSeparator1"
        Me.MnuEditItemSeparator1.Size = New System.Drawing.Size(194, 6)
        '
        'MnuEditItemFileDelete
        '
        Me.MnuEditItemFileDelete.Name = "MnuEditItemFileDelete"
        Me.MnuEditItemFileDelete.Size = New System.Drawing.Size(197, 22)
        Me.MnuEditItemFileDelete.Text = "削除(&D)"
        '
        'MnuView
        '
        Me.MnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuViewItemNo, Me.MnuViewItemAttrString, Me.MnuViewItemFileName, Me.MnuViewItemExtension, Me.MnuViewItemFullName, Me.MnuViewItemSizeB, Me.MnuViewItemSizeKB, Me.MnuViewItemCreationTime, Me.MnuViewItemLastwriteTime, Me.MnuViewItemLastaccessTime})
        Me.MnuView.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MnuView.Name = "MnuView"
        Me.MnuView.Size = New System.Drawing.Size(61, 20)
        Me.MnuView.Text = "表示(&V)"
        '
        'MnuViewItemNo
        '
        Me.MnuViewItemNo.Name = "MnuViewItemNo"
        Me.MnuViewItemNo.Size = New System.Drawing.Size(146, 22)
        Me.MnuViewItemNo.Text = "No"
        '
        'MnuViewItemAttrString
        '
        Me.MnuViewItemAttrString.Name = "MnuViewItemAttrString"
        Me.MnuViewItemAttrString.Size = New System.Drawing.Size(146, 22)
        Me.MnuViewItemAttrString.Text = "属性"
        '
        'MnuViewItemFileName
        '
        Me.MnuViewItemFileName.Name = "MnuViewItemFileName"
        Me.MnuViewItemFileName.Size = New System.Drawing.Size(146, 22)
        Me.MnuViewItemFileName.Text = "名前"
        '
        'MnuViewItemExtension
        '
        Me.MnuViewItemExtension.Name = "MnuViewItemExtension"
        Me.MnuViewItemExtension.Size = New System.Drawing.Size(146, 22)
        Me.MnuViewItemExtension.Text = "拡張子"
        '
        'MnuViewItemFullName
        '
        Me.MnuViewItemFullName.Name = "MnuViewItemFullName"
        Me.MnuViewItemFullName.Size = New System.Drawing.Size(146, 22)
        Me.MnuViewItemFullName.Text = "フルパス"
        '
        'MnuViewItemSizeB
        '
        Me.MnuViewItemSizeB.Name = "MnuViewItemSizeB"
        Me.MnuViewItemSizeB.Size = New System.Drawing.Size(146, 22)
        Me.MnuViewItemSizeB.Text = "サイズ(B)"
        '
        'MnuViewItemSizeKB
        '
        Me.MnuViewItemSizeKB.Name = "MnuViewItemSizeKB"
        Me.MnuViewItemSizeKB.Size = New System.Drawing.Size(146, 22)
        Me.MnuViewItemSizeKB.Text = "サイズ(KB)"
        '
        'MnuViewItemCreationTime
        '
        Me.MnuViewItemCreationTime.Name = "MnuViewItemCreationTime"
        Me.MnuViewItemCreationTime.Size = New System.Drawing.Size(146, 22)
        Me.MnuViewItemCreationTime.Text = "作成日時"
        '
        'MnuViewItemLastwriteTime
        '
        Me.MnuViewItemLastwriteTime.Name = "MnuViewItemLastwriteTime"
        Me.MnuViewItemLastwriteTime.Size = New System.Drawing.Size(146, 22)
        Me.MnuViewItemLastwriteTime.Text = "更新日時"
        '
        'MnuViewItemLastaccessTime
        '
        Me.MnuViewItemLastaccessTime.Name = "MnuViewItemLastaccessTime"
        Me.MnuViewItemLastaccessTime.Size = New System.Drawing.Size(146, 22)
        Me.MnuViewItemLastaccessTime.Text = "アクセス日時"
        '
        'MnuTool
        '
        Me.MnuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuToolItemTimestamp, Me.MnuToolItemRename, Me.MnuToolItemAttributes, Me.MnuToolItemCommand, Me.MnuToolItemConfig})
        Me.MnuTool.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MnuTool.Name = "MnuTool"
        Me.MnuTool.Size = New System.Drawing.Size(71, 20)
        Me.MnuTool.Text = "ツール(&T)"
        '
        'MnuToolItemTimestamp
        '
        Me.MnuToolItemTimestamp.Name = "MnuToolItemTimestamp"
        Me.MnuToolItemTimestamp.Size = New System.Drawing.Size(145, 22)
        Me.MnuToolItemTimestamp.Text = "日時設定"
        '
        'MnuToolItemRename
        '
        Me.MnuToolItemRename.Name = "MnuToolItemRename"
        Me.MnuToolItemRename.Size = New System.Drawing.Size(145, 22)
        Me.MnuToolItemRename.Text = "連番設定"
        '
        'MnuToolItemAttributes
        '
        Me.MnuToolItemAttributes.Name = "MnuToolItemAttributes"
        Me.MnuToolItemAttributes.Size = New System.Drawing.Size(145, 22)
        Me.MnuToolItemAttributes.Text = "属性設定"
        '
        'MnuToolItemCommand
        '
        Me.MnuToolItemCommand.Name = "MnuToolItemCommand"
        Me.MnuToolItemCommand.Size = New System.Drawing.Size(145, 22)
        Me.MnuToolItemCommand.Text = "コマンド実行"
        '
        'MnuToolItemConfig
        '
        Me.MnuToolItemConfig.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuToolItemConfigPasteLastwriteTime, Me.MnuToolItemConfigDefaultValue, Me.MnuToolItemConfigDeleteMessage})
        Me.MnuToolItemConfig.Name = "MnuToolItemConfig"
        Me.MnuToolItemConfig.Size = New System.Drawing.Size(145, 22)
        Me.MnuToolItemConfig.Text = "オプション(&O)"
        '
        'MnuToolItemConfigPasteLastwriteTime
        '
        Me.MnuToolItemConfigPasteLastwriteTime.Name = "MnuToolItemConfigPasteLastwriteTime"
        Me.MnuToolItemConfigPasteLastwriteTime.Size = New System.Drawing.Size(237, 22)
        Me.MnuToolItemConfigPasteLastwriteTime.Text = "更新日時のみ実行"
        '
        'MnuToolItemConfigDefaultValue
        '
        Me.MnuToolItemConfigDefaultValue.Name = "MnuToolItemConfigDefaultValue"
        Me.MnuToolItemConfigDefaultValue.Size = New System.Drawing.Size(237, 22)
        Me.MnuToolItemConfigDefaultValue.Text = "ラベルクリックでテキストクリア"
        '
        'MnuToolItemConfigDeleteMessage
        '
        Me.MnuToolItemConfigDeleteMessage.Name = "MnuToolItemConfigDeleteMessage"
        Me.MnuToolItemConfigDeleteMessage.Size = New System.Drawing.Size(237, 22)
        Me.MnuToolItemConfigDeleteMessage.Text = "ファイル削除時に確認"
        '
        'MnuHelp
        '
        Me.MnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelpItemVersion})
        Me.MnuHelp.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MnuHelp.Name = "MnuHelp"
        Me.MnuHelp.Size = New System.Drawing.Size(71, 20)
        Me.MnuHelp.Text = "ヘルプ(&H)"
        '
        'MnuHelpItemVersion
        '
        Me.MnuHelpItemVersion.Name = "MnuHelpItemVersion"
        Me.MnuHelpItemVersion.Size = New System.Drawing.Size(172, 22)
        Me.MnuHelpItemVersion.Text = "バージョン情報(&A)"
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ToolStripFolder
        '
        Me.ToolStripFolder.AllowDrop = True
        Me.ToolStripFolder.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripFolder.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripFolder.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsCboFolder, Me.TsBtnOpenFolder, Me.TsBtnGoToParentFolder, Me.TsBtnRefreshFolder})
        Me.ToolStripFolder.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStripFolder.Location = New System.Drawing.Point(3, 24)
        Me.ToolStripFolder.Name = "ToolStripFolder"
        Me.ToolStripFolder.Size = New System.Drawing.Size(757, 25)
        Me.ToolStripFolder.TabIndex = 1
        Me.ToolStripFolder.Text = "フォルダ設定"
        '
        'TsCboFolder
        '
        Me.TsCboFolder.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsCboFolder.Name = "TsCboFolder"
        Me.TsCboFolder.Size = New System.Drawing.Size(674, 25)
        '
        'TsBtnOpenFolder
        '
        Me.TsBtnOpenFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnOpenFolder.Image = CType(resources.GetObject("TsBtnOpenFolder.Image"), System.Drawing.Image)
        Me.TsBtnOpenFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnOpenFolder.Name = "TsBtnOpenFolder"
        Me.TsBtnOpenFolder.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnOpenFolder.Text = "フォルダ選択"
        '
        'TsBtnGoToParentFolder
        '
        Me.TsBtnGoToParentFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnGoToParentFolder.Image = CType(resources.GetObject("TsBtnGoToParentFolder.Image"), System.Drawing.Image)
        Me.TsBtnGoToParentFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnGoToParentFolder.Name = "TsBtnGoToParentFolder"
        Me.TsBtnGoToParentFolder.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnGoToParentFolder.Text = "1つ上のフォルダに移動"
        '
        'TsBtnRefreshFolder
        '
        Me.TsBtnRefreshFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnRefreshFolder.Image = CType(resources.GetObject("TsBtnRefreshFolder.Image"), System.Drawing.Image)
        Me.TsBtnRefreshFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnRefreshFolder.Name = "TsBtnRefreshFolder"
        Me.TsBtnRefreshFolder.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnRefreshFolder.Text = "フォルダ内容の更新"
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.Size = New System.Drawing.Size(392, 270)
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.SplitContainer1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(872, 284)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(872, 480)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MnuMain)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStripFolder)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStripTimestamp)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStripRename)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStripAttributes)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStripCommand)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStripMessageTest)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Location = New System.Drawing.Point(2, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.PicAllFiles)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PicFolder)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PicCurrentFolder)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PicParentFolder)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PicChildFolder)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DgvFile)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxtMessage)
        Me.SplitContainer1.Size = New System.Drawing.Size(867, 277)
        Me.SplitContainer1.SplitterDistance = 217
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.Tag = "Size=787, 302、SplitterDistance=241"
        '
        'PicAllFiles
        '
        Me.PicAllFiles.Image = CType(resources.GetObject("PicAllFiles.Image"), System.Drawing.Image)
        Me.PicAllFiles.Location = New System.Drawing.Point(654, 12)
        Me.PicAllFiles.Name = "PicAllFiles"
        Me.PicAllFiles.Size = New System.Drawing.Size(21, 21)
        Me.PicAllFiles.TabIndex = 5
        Me.PicAllFiles.TabStop = False
        Me.PicAllFiles.Tag = "一覧で表示される全ファイルのアイコンとして使う"
        Me.PicAllFiles.Visible = False
        '
        'PicFolder
        '
        Me.PicFolder.Image = CType(resources.GetObject("PicFolder.Image"), System.Drawing.Image)
        Me.PicFolder.Location = New System.Drawing.Point(627, 12)
        Me.PicFolder.Name = "PicFolder"
        Me.PicFolder.Size = New System.Drawing.Size(21, 21)
        Me.PicFolder.TabIndex = 4
        Me.PicFolder.TabStop = False
        Me.PicFolder.Tag = "一覧で表示されるフォルダのアイコンとして使う"
        Me.PicFolder.Visible = False
        '
        'PicCurrentFolder
        '
        Me.PicCurrentFolder.Image = CType(resources.GetObject("PicCurrentFolder.Image"), System.Drawing.Image)
        Me.PicCurrentFolder.Location = New System.Drawing.Point(602, 12)
        Me.PicCurrentFolder.Name = "PicCurrentFolder"
        Me.PicCurrentFolder.Size = New System.Drawing.Size(21, 21)
        Me.PicCurrentFolder.TabIndex = 3
        Me.PicCurrentFolder.TabStop = False
        Me.PicCurrentFolder.Tag = "一覧で表示されるフォルダのアイコンとして使う"
        Me.PicCurrentFolder.Visible = False
        '
        'PicParentFolder
        '
        Me.PicParentFolder.Image = CType(resources.GetObject("PicParentFolder.Image"), System.Drawing.Image)
        Me.PicParentFolder.Location = New System.Drawing.Point(575, 12)
        Me.PicParentFolder.Name = "PicParentFolder"
        Me.PicParentFolder.Size = New System.Drawing.Size(21, 21)
        Me.PicParentFolder.TabIndex = 2
        Me.PicParentFolder.TabStop = False
        Me.PicParentFolder.Tag = "一覧で表示されるフォルダのアイコンとして使う"
        Me.PicParentFolder.Visible = False
        '
        'PicChildFolder
        '
        Me.PicChildFolder.Image = CType(resources.GetObject("PicChildFolder.Image"), System.Drawing.Image)
        Me.PicChildFolder.Location = New System.Drawing.Point(548, 12)
        Me.PicChildFolder.Name = "PicChildFolder"
        Me.PicChildFolder.Size = New System.Drawing.Size(21, 21)
        Me.PicChildFolder.TabIndex = 1
        Me.PicChildFolder.TabStop = False
        Me.PicChildFolder.Tag = "一覧で表示されるフォルダのアイコンとして使う"
        Me.PicChildFolder.Visible = False
        '
        'DgvFile
        '
        Me.DgvFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DgvFile.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvFile.ContextMenuStrip = Me.CtxtMnuDgvFile
        Me.DgvFile.Location = New System.Drawing.Point(8, 12)
        Me.DgvFile.Name = "DgvFile"
        Me.DgvFile.RowTemplate.Height = 21
        Me.DgvFile.Size = New System.Drawing.Size(651, 217)
        Me.DgvFile.StandardTab = True
        Me.DgvFile.TabIndex = 0
        '
        'CtxtMnuDgvFile
        '
        Me.CtxtMnuDgvFile.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CtxtMnuDgvFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxtMnuDgvFileItemSortAscending, Me.CtxtMnuDgvFileItemSeparator1, Me.CtxtMnuDgvFileItemTimeCopy, Me.CtxtMnuDgvFileItemAttrCopy, Me.CtxtMnuDgvFileItemSeparator2, Me.CtxtMnuDgvFileItemFile, Me.CtxtMnuDgvFileItemCreationTime, Me.CtxtMnuDgvFileItemLastwriteTime, Me.CtxtMnuDgvFileItemLastaccessTime, Me.CtxtMnuDgvFileItemSeparator3, Me.CtxtMnuDgvFileItemLastwriteTimePaste, Me.CtxtMnuDgvFileItemTimePaste, Me.CtxtMnuDgvFileItemRenameExec, Me.CtxtMnuDgvFileItemAttrPaste, Me.CtxtMnuDgvFileItemSeparator4, Me.CtxtMnuDgvFileItemDelete})
        Me.CtxtMnuDgvFile.Name = "CtxtMnuDgvFile"
        Me.CtxtMnuDgvFile.Size = New System.Drawing.Size(234, 292)
        Me.CtxtMnuDgvFile.Text = "DGV右クリック用"
        '
        'CtxtMnuDgvFileItemSortAscending
        '
        Me.CtxtMnuDgvFileItemSortAscending.Name = "CtxtMnuDgvFileItemSortAscending"
        Me.CtxtMnuDgvFileItemSortAscending.Size = New System.Drawing.Size(233, 22)
        Me.CtxtMnuDgvFileItemSortAscending.Text = "ﾌｫﾙﾀﾞ、ﾌｧｲﾙの順に並び替え"
        '
        'CtxtMnuDgvFileItemSeparator1
        '
        Me.CtxtMnuDgvFileItemSeparator1.Name = "CtxtMnuDgvFileItemSeparator1"
        Me.CtxtMnuDgvFileItemSeparator1.Size = New System.Drawing.Size(230, 6)
        '
        'CtxtMnuDgvFileItemTimeCopy
        '
        Me.CtxtMnuDgvFileItemTimeCopy.Image = CType(resources.GetObject("CtxtMnuDgvFileItemTimeCopy.Image"), System.Drawing.Image)
        Me.CtxtMnuDgvFileItemTimeCopy.Name = "CtxtMnuDgvFileItemTimeCopy"
        Me.CtxtMnuDgvFileItemTimeCopy.Size = New System.Drawing.Size(233, 22)
        Me.CtxtMnuDgvFileItemTimeCopy.Text = "日時をテキストへコピー"
        '
        'CtxtMnuDgvFileItemAttrCopy
        '
        Me.CtxtMnuDgvFileItemAttrCopy.Image = CType(resources.GetObject("CtxtMnuDgvFileItemAttrCopy.Image"), System.Drawing.Image)
        Me.CtxtMnuDgvFileItemAttrCopy.Name = "CtxtMnuDgvFileItemAttrCopy"
        Me.CtxtMnuDgvFileItemAttrCopy.Size = New System.Drawing.Size(233, 22)
        Me.CtxtMnuDgvFileItemAttrCopy.Text = "属性をテキストへコピー"
        '
        'CtxtMnuDgvFileItemSeparator2
        '
        Me.CtxtMnuDgvFileItemSeparator2.Name = "CtxtMnuDgvFileItemSeparator2"
        Me.CtxtMnuDgvFileItemSeparator2.Size = New System.Drawing.Size(230, 6)
        '
        'CtxtMnuDgvFileItemFile
        '
        Me.CtxtMnuDgvFileItemFile.Name = "CtxtMnuDgvFileItemFile"
        Me.CtxtMnuDgvFileItemFile.Size = New System.Drawing.Size(233, 22)
        Me.CtxtMnuDgvFileItemFile.Text = "名前の変更"
        '
        'CtxtMnuDgvFileItemCreationTime
        '
        Me.CtxtMnuDgvFileItemCreationTime.Name = "CtxtMnuDgvFileItemCreationTime"
        Me.CtxtMnuDgvFileItemCreationTime.Size = New System.Drawing.Size(233, 22)
        Me.CtxtMnuDgvFileItemCreationTime.Text = "作成日時の変更"
        '
        'CtxtMnuDgvFileItemLastwriteTime
        '
        Me.CtxtMnuDgvFileItemLastwriteTime.Name = "CtxtMnuDgvFileItemLastwriteTime"
        Me.CtxtMnuDgvFileItemLastwriteTime.Size = New System.Drawing.Size(233, 22)
        Me.CtxtMnuDgvFileItemLastwriteTime.Text = "更新日時の変更"
        '
        'CtxtMnuDgvFileItemLastaccessTime
        '
        Me.CtxtMnuDgvFileItemLastaccessTime.Name = "CtxtMnuDgvFileItemLastaccessTime"
        Me.CtxtMnuDgvFileItemLastaccessTime.Size = New System.Drawing.Size(233, 22)
        Me.CtxtMnuDgvFileItemLastaccessTime.Text = "アクセス日時の変更"
        '
        'CtxtMnuDgvFileItemSeparator3
        '
        Me.CtxtMnuDgvFileItemSeparator3.Name = "CtxtMnuDgvFileItemSeparator3"
        Me.CtxtMnuDgvFileItemSeparator3.Size = New System.Drawing.Size(230, 6)
        '
        'CtxtMnuDgvFileItemLastwriteTimePaste
        '
        Me.CtxtMnuDgvFileItemLastwriteTimePaste.Name = "CtxtMnuDgvFileItemLastwriteTimePaste"
        Me.CtxtMnuDgvFileItemLastwriteTimePaste.Size = New System.Drawing.Size(233, 22)
        Me.CtxtMnuDgvFileItemLastwriteTimePaste.Text = "実行(更新日時で一括変更)"
        '
        'CtxtMnuDgvFileItemTimePaste
        '
        Me.CtxtMnuDgvFileItemTimePaste.Image = CType(resources.GetObject("CtxtMnuDgvFileItemTimePaste.Image"), System.Drawing.Image)
        Me.CtxtMnuDgvFileItemTimePaste.Name = "CtxtMnuDgvFileItemTimePaste"
        Me.CtxtMnuDgvFileItemTimePaste.Size = New System.Drawing.Size(233, 22)
        Me.CtxtMnuDgvFileItemTimePaste.Text = "実行(日時一括変更)"
        '
        'CtxtMnuDgvFileItemRenameExec
        '
        Me.CtxtMnuDgvFileItemRenameExec.Image = CType(resources.GetObject("CtxtMnuDgvFileItemRenameExec.Image"), System.Drawing.Image)
        Me.CtxtMnuDgvFileItemRenameExec.Name = "CtxtMnuDgvFileItemRenameExec"
        Me.CtxtMnuDgvFileItemRenameExec.Size = New System.Drawing.Size(233, 22)
        Me.CtxtMnuDgvFileItemRenameExec.Text = "実行(連番一括変更)"
        '
        'CtxtMnuDgvFileItemAttrPaste
        '
        Me.CtxtMnuDgvFileItemAttrPaste.Image = CType(resources.GetObject("CtxtMnuDgvFileItemAttrPaste.Image"), System.Drawing.Image)
        Me.CtxtMnuDgvFileItemAttrPaste.Name = "CtxtMnuDgvFileItemAttrPaste"
        Me.CtxtMnuDgvFileItemAttrPaste.Size = New System.Drawing.Size(233, 22)
        Me.CtxtMnuDgvFileItemAttrPaste.Text = "実行(属性一括変更)"
        '
        'CtxtMnuDgvFileItemSeparator4
        '
        Me.CtxtMnuDgvFileItemSeparator4.Name = "CtxtMnuDgvFileItemSeparator4"
        Me.CtxtMnuDgvFileItemSeparator4.Size = New System.Drawing.Size(230, 6)
        '
        'CtxtMnuDgvFileItemDelete
        '
        Me.CtxtMnuDgvFileItemDelete.Name = "CtxtMnuDgvFileItemDelete"
        Me.CtxtMnuDgvFileItemDelete.Size = New System.Drawing.Size(233, 22)
        Me.CtxtMnuDgvFileItemDelete.Text = "削除(&D)"
        '
        'TxtMessage
        '
        Me.TxtMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TxtMessage.Location = New System.Drawing.Point(8, 14)
        Me.TxtMessage.Multiline = True
        Me.TxtMessage.Name = "TxtMessage"
        Me.TxtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtMessage.Size = New System.Drawing.Size(366, 26)
        Me.TxtMessage.TabIndex = 0
        '
        'ToolStripTimestamp
        '
        Me.ToolStripTimestamp.ContextMenuStrip = Me.CtxtMnuTimestamp
        Me.ToolStripTimestamp.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripTimestamp.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripTimestamp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsBtnTimeCopy, Me.TsBtnTimeClear, Me.TsLblCreationTime, Me.TsTxtCreationTime, Me.TsLblLastwriteTime, Me.TsTxtLastwriteTime, Me.TsLblLastaccessTime, Me.TsTxtLastaccessTime, Me.TsBtnTimePaste, Me.TsBtnTimeCheck, Me.TsBtnTimeProtect})
        Me.ToolStripTimestamp.Location = New System.Drawing.Point(3, 49)
        Me.ToolStripTimestamp.Name = "ToolStripTimestamp"
        Me.ToolStripTimestamp.Size = New System.Drawing.Size(810, 25)
        Me.ToolStripTimestamp.TabIndex = 2
        Me.ToolStripTimestamp.Text = "日時設定"
        '
        'CtxtMnuTimestamp
        '
        Me.CtxtMnuTimestamp.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CtxtMnuTimestamp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxtMnuTimestampCopy, Me.CtxtMnuTimestampClear})
        Me.CtxtMnuTimestamp.Name = "ContextMenuStrip1"
        Me.CtxtMnuTimestamp.Size = New System.Drawing.Size(214, 48)
        Me.CtxtMnuTimestamp.Text = "日時設定ツールストリップ右クリック用"
        '
        'CtxtMnuTimestampCopy
        '
        Me.CtxtMnuTimestampCopy.Image = CType(resources.GetObject("CtxtMnuTimestampCopy.Image"), System.Drawing.Image)
        Me.CtxtMnuTimestampCopy.Name = "CtxtMnuTimestampCopy"
        Me.CtxtMnuTimestampCopy.Size = New System.Drawing.Size(213, 22)
        Me.CtxtMnuTimestampCopy.Text = "日時を一覧よりコピーする"
        '
        'CtxtMnuTimestampClear
        '
        Me.CtxtMnuTimestampClear.Image = CType(resources.GetObject("CtxtMnuTimestampClear.Image"), System.Drawing.Image)
        Me.CtxtMnuTimestampClear.Name = "CtxtMnuTimestampClear"
        Me.CtxtMnuTimestampClear.Size = New System.Drawing.Size(213, 22)
        Me.CtxtMnuTimestampClear.Text = "日時をクリアする"
        '
        'TsBtnTimeCopy
        '
        Me.TsBtnTimeCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnTimeCopy.Image = CType(resources.GetObject("TsBtnTimeCopy.Image"), System.Drawing.Image)
        Me.TsBtnTimeCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnTimeCopy.Name = "TsBtnTimeCopy"
        Me.TsBtnTimeCopy.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnTimeCopy.Text = "日時を一覧よりコピーする"
        '
        'TsBtnTimeClear
        '
        Me.TsBtnTimeClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnTimeClear.Image = CType(resources.GetObject("TsBtnTimeClear.Image"), System.Drawing.Image)
        Me.TsBtnTimeClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnTimeClear.Name = "TsBtnTimeClear"
        Me.TsBtnTimeClear.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnTimeClear.Text = "日時をクリアする"
        '
        'TsLblCreationTime
        '
        Me.TsLblCreationTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsLblCreationTime.Name = "TsLblCreationTime"
        Me.TsLblCreationTime.Size = New System.Drawing.Size(53, 22)
        Me.TsLblCreationTime.Text = "作成日時"
        '
        'TsTxtCreationTime
        '
        Me.TsTxtCreationTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsTxtCreationTime.Name = "TsTxtCreationTime"
        Me.TsTxtCreationTime.Size = New System.Drawing.Size(164, 25)
        Me.TsTxtCreationTime.Text = "2009/11/01 00:00:00"
        Me.TsTxtCreationTime.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TsLblLastwriteTime
        '
        Me.TsLblLastwriteTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsLblLastwriteTime.Name = "TsLblLastwriteTime"
        Me.TsLblLastwriteTime.Size = New System.Drawing.Size(53, 22)
        Me.TsLblLastwriteTime.Text = "更新日時"
        '
        'TsTxtLastwriteTime
        '
        Me.TsTxtLastwriteTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsTxtLastwriteTime.Name = "TsTxtLastwriteTime"
        Me.TsTxtLastwriteTime.Size = New System.Drawing.Size(164, 25)
        Me.TsTxtLastwriteTime.Text = "2009/11/01 00:00:00"
        Me.TsTxtLastwriteTime.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TsLblLastaccessTime
        '
        Me.TsLblLastaccessTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsLblLastaccessTime.Name = "TsLblLastaccessTime"
        Me.TsLblLastaccessTime.Size = New System.Drawing.Size(53, 22)
        Me.TsLblLastaccessTime.Text = "ｱｸｾｽ日時"
        '
        'TsTxtLastaccessTime
        '
        Me.TsTxtLastaccessTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsTxtLastaccessTime.Name = "TsTxtLastaccessTime"
        Me.TsTxtLastaccessTime.Size = New System.Drawing.Size(164, 25)
        Me.TsTxtLastaccessTime.Text = "2009/11/01 00:00:00"
        Me.TsTxtLastaccessTime.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TsBtnTimePaste
        '
        Me.TsBtnTimePaste.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnTimePaste.Image = CType(resources.GetObject("TsBtnTimePaste.Image"), System.Drawing.Image)
        Me.TsBtnTimePaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnTimePaste.Name = "TsBtnTimePaste"
        Me.TsBtnTimePaste.Size = New System.Drawing.Size(49, 22)
        Me.TsBtnTimePaste.Text = "実行"
        Me.TsBtnTimePaste.ToolTipText = "日時一括変更"
        '
        'TsBtnTimeCheck
        '
        Me.TsBtnTimeCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnTimeCheck.Image = CType(resources.GetObject("TsBtnTimeCheck.Image"), System.Drawing.Image)
        Me.TsBtnTimeCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnTimeCheck.Name = "TsBtnTimeCheck"
        Me.TsBtnTimeCheck.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnTimeCheck.Text = "入力チェック"
        '
        'TsBtnTimeProtect
        '
        Me.TsBtnTimeProtect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnTimeProtect.Image = CType(resources.GetObject("TsBtnTimeProtect.Image"), System.Drawing.Image)
        Me.TsBtnTimeProtect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnTimeProtect.Name = "TsBtnTimeProtect"
        Me.TsBtnTimeProtect.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnTimeProtect.Text = "入力ロック解除"
        '
        'ToolStripRename
        '
        Me.ToolStripRename.ContextMenuStrip = Me.CtxtMnuRename
        Me.ToolStripRename.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripRename.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripRename.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsBtnRenameClear, Me.TsLblRenameFirst, Me.TsTxtRenameFirst, Me.TsLblRenameLength, Me.TsTxtRenameLength, Me.TsLblRenameStart, Me.TsTxtRenameStart, Me.TsLblRenameStep, Me.TsTxtRenameStep, Me.TsBtnRenameExec, Me.TsBtnRenameCheck, Me.TsBtnRenameProtect})
        Me.ToolStripRename.Location = New System.Drawing.Point(3, 74)
        Me.ToolStripRename.Name = "ToolStripRename"
        Me.ToolStripRename.Size = New System.Drawing.Size(572, 25)
        Me.ToolStripRename.TabIndex = 3
        Me.ToolStripRename.Text = "連番設定"
        '
        'CtxtMnuRename
        '
        Me.CtxtMnuRename.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CtxtMnuRename.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxtMnuRenameClear})
        Me.CtxtMnuRename.Name = "CtxtMnuRename"
        Me.CtxtMnuRename.Size = New System.Drawing.Size(166, 26)
        Me.CtxtMnuRename.Text = "連番設定ツールストリップ右クリック用"
        '
        'CtxtMnuRenameClear
        '
        Me.CtxtMnuRenameClear.Image = CType(resources.GetObject("CtxtMnuRenameClear.Image"), System.Drawing.Image)
        Me.CtxtMnuRenameClear.Name = "CtxtMnuRenameClear"
        Me.CtxtMnuRenameClear.Size = New System.Drawing.Size(165, 22)
        Me.CtxtMnuRenameClear.Text = "連番をクリアする"
        '
        'TsBtnRenameClear
        '
        Me.TsBtnRenameClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnRenameClear.Image = CType(resources.GetObject("TsBtnRenameClear.Image"), System.Drawing.Image)
        Me.TsBtnRenameClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnRenameClear.Name = "TsBtnRenameClear"
        Me.TsBtnRenameClear.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnRenameClear.Text = "連番をクリアする"
        '
        'TsLblRenameFirst
        '
        Me.TsLblRenameFirst.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsLblRenameFirst.Name = "TsLblRenameFirst"
        Me.TsLblRenameFirst.Size = New System.Drawing.Size(65, 22)
        Me.TsLblRenameFirst.Text = "先頭ﾌｧｲﾙ名"
        '
        'TsTxtRenameFirst
        '
        Me.TsTxtRenameFirst.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsTxtRenameFirst.Name = "TsTxtRenameFirst"
        Me.TsTxtRenameFirst.Size = New System.Drawing.Size(140, 25)
        Me.TsTxtRenameFirst.Text = "FILE"
        Me.TsTxtRenameFirst.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TsLblRenameLength
        '
        Me.TsLblRenameLength.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsLblRenameLength.Name = "TsLblRenameLength"
        Me.TsLblRenameLength.Size = New System.Drawing.Size(53, 22)
        Me.TsLblRenameLength.Text = "数字桁数"
        '
        'TsTxtRenameLength
        '
        Me.TsTxtRenameLength.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsTxtRenameLength.Name = "TsTxtRenameLength"
        Me.TsTxtRenameLength.Size = New System.Drawing.Size(26, 25)
        Me.TsTxtRenameLength.Text = "9"
        Me.TsTxtRenameLength.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TsTxtRenameLength.ToolTipText = "1～7"
        '
        'TsLblRenameStart
        '
        Me.TsLblRenameStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsLblRenameStart.Name = "TsLblRenameStart"
        Me.TsLblRenameStart.Size = New System.Drawing.Size(41, 22)
        Me.TsLblRenameStart.Text = "初期値"
        '
        'TsTxtRenameStart
        '
        Me.TsTxtRenameStart.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsTxtRenameStart.Name = "TsTxtRenameStart"
        Me.TsTxtRenameStart.Size = New System.Drawing.Size(34, 25)
        Me.TsTxtRenameStart.Text = "999"
        Me.TsTxtRenameStart.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TsTxtRenameStart.ToolTipText = "0～100"
        '
        'TsLblRenameStep
        '
        Me.TsLblRenameStep.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsLblRenameStep.Name = "TsLblRenameStep"
        Me.TsLblRenameStep.Size = New System.Drawing.Size(41, 22)
        Me.TsLblRenameStep.Text = "増分値"
        '
        'TsTxtRenameStep
        '
        Me.TsTxtRenameStep.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsTxtRenameStep.Name = "TsTxtRenameStep"
        Me.TsTxtRenameStep.Size = New System.Drawing.Size(34, 25)
        Me.TsTxtRenameStep.Text = "999"
        Me.TsTxtRenameStep.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TsTxtRenameStep.ToolTipText = "1～100"
        '
        'TsBtnRenameExec
        '
        Me.TsBtnRenameExec.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnRenameExec.Image = CType(resources.GetObject("TsBtnRenameExec.Image"), System.Drawing.Image)
        Me.TsBtnRenameExec.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TsBtnRenameExec.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnRenameExec.Name = "TsBtnRenameExec"
        Me.TsBtnRenameExec.Size = New System.Drawing.Size(49, 22)
        Me.TsBtnRenameExec.Text = "実行"
        Me.TsBtnRenameExec.ToolTipText = "連番一括変更"
        '
        'TsBtnRenameCheck
        '
        Me.TsBtnRenameCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnRenameCheck.Image = CType(resources.GetObject("TsBtnRenameCheck.Image"), System.Drawing.Image)
        Me.TsBtnRenameCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnRenameCheck.Name = "TsBtnRenameCheck"
        Me.TsBtnRenameCheck.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnRenameCheck.Text = "入力チェック"
        '
        'TsBtnRenameProtect
        '
        Me.TsBtnRenameProtect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnRenameProtect.Image = CType(resources.GetObject("TsBtnRenameProtect.Image"), System.Drawing.Image)
        Me.TsBtnRenameProtect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnRenameProtect.Name = "TsBtnRenameProtect"
        Me.TsBtnRenameProtect.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnRenameProtect.Text = "入力ロック解除"
        '
        'ToolStripAttributes
        '
        Me.ToolStripAttributes.ContextMenuStrip = Me.CtxtMnuAttributes
        Me.ToolStripAttributes.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripAttributes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsBtnAttrCopy, Me.TsBtnAttrClear, Me.TsLblAttrString, Me.TsTxtAttrString, Me.TsBtnAttrPaste, Me.TsBtnAttrCheck, Me.TsBtnAttrProtect})
        Me.ToolStripAttributes.Location = New System.Drawing.Point(3, 99)
        Me.ToolStripAttributes.Name = "ToolStripAttributes"
        Me.ToolStripAttributes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripAttributes.Size = New System.Drawing.Size(250, 25)
        Me.ToolStripAttributes.TabIndex = 4
        Me.ToolStripAttributes.Text = "属性設定"
        '
        'CtxtMnuAttributes
        '
        Me.CtxtMnuAttributes.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CtxtMnuAttributes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtxtMnuAttributesCopy, Me.CtxtMnuAttributesClear})
        Me.CtxtMnuAttributes.Name = "CtxtMnuAttributes"
        Me.CtxtMnuAttributes.Size = New System.Drawing.Size(214, 48)
        Me.CtxtMnuAttributes.Text = "属性設定ツールストリップ右クリック用"
        '
        'CtxtMnuAttributesCopy
        '
        Me.CtxtMnuAttributesCopy.Image = CType(resources.GetObject("CtxtMnuAttributesCopy.Image"), System.Drawing.Image)
        Me.CtxtMnuAttributesCopy.Name = "CtxtMnuAttributesCopy"
        Me.CtxtMnuAttributesCopy.Size = New System.Drawing.Size(213, 22)
        Me.CtxtMnuAttributesCopy.Text = "属性を一覧よりコピーする"
        '
        'CtxtMnuAttributesClear
        '
        Me.CtxtMnuAttributesClear.Image = CType(resources.GetObject("CtxtMnuAttributesClear.Image"), System.Drawing.Image)
        Me.CtxtMnuAttributesClear.Name = "CtxtMnuAttributesClear"
        Me.CtxtMnuAttributesClear.Size = New System.Drawing.Size(213, 22)
        Me.CtxtMnuAttributesClear.Text = "属性をクリアする"
        '
        'TsBtnAttrCopy
        '
        Me.TsBtnAttrCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnAttrCopy.Image = CType(resources.GetObject("TsBtnAttrCopy.Image"), System.Drawing.Image)
        Me.TsBtnAttrCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnAttrCopy.Name = "TsBtnAttrCopy"
        Me.TsBtnAttrCopy.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnAttrCopy.Text = "属性を一覧よりコピーする"
        '
        'TsBtnAttrClear
        '
        Me.TsBtnAttrClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnAttrClear.Image = CType(resources.GetObject("TsBtnAttrClear.Image"), System.Drawing.Image)
        Me.TsBtnAttrClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnAttrClear.Name = "TsBtnAttrClear"
        Me.TsBtnAttrClear.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnAttrClear.Text = "属性をクリアする"
        '
        'TsLblAttrString
        '
        Me.TsLblAttrString.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsLblAttrString.Name = "TsLblAttrString"
        Me.TsLblAttrString.Size = New System.Drawing.Size(29, 22)
        Me.TsLblAttrString.Text = "属性"
        '
        'TsTxtAttrString
        '
        Me.TsTxtAttrString.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsTxtAttrString.Name = "TsTxtAttrString"
        Me.TsTxtAttrString.Size = New System.Drawing.Size(66, 25)
        Me.TsTxtAttrString.Text = "DRHSA"
        Me.TsTxtAttrString.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TsTxtAttrString.ToolTipText = "D-|R-|H-|S-|A-"
        '
        'TsBtnAttrPaste
        '
        Me.TsBtnAttrPaste.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnAttrPaste.Image = CType(resources.GetObject("TsBtnAttrPaste.Image"), System.Drawing.Image)
        Me.TsBtnAttrPaste.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TsBtnAttrPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnAttrPaste.Name = "TsBtnAttrPaste"
        Me.TsBtnAttrPaste.Size = New System.Drawing.Size(49, 22)
        Me.TsBtnAttrPaste.Text = "実行"
        Me.TsBtnAttrPaste.ToolTipText = "属性一括変更"
        '
        'TsBtnAttrCheck
        '
        Me.TsBtnAttrCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnAttrCheck.Image = CType(resources.GetObject("TsBtnAttrCheck.Image"), System.Drawing.Image)
        Me.TsBtnAttrCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnAttrCheck.Name = "TsBtnAttrCheck"
        Me.TsBtnAttrCheck.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnAttrCheck.Text = "入力チェック"
        '
        'TsBtnAttrProtect
        '
        Me.TsBtnAttrProtect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBtnAttrProtect.Image = CType(resources.GetObject("TsBtnAttrProtect.Image"), System.Drawing.Image)
        Me.TsBtnAttrProtect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnAttrProtect.Name = "TsBtnAttrProtect"
        Me.TsBtnAttrProtect.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnAttrProtect.Text = "入力ロック解除"
        '
        'ToolStripCommand
        '
        Me.ToolStripCommand.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripCommand.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsBtnCommand01, Me.TsBtnCommand02, Me.TsBtnCommand03, Me.TsBtnCommand04, Me.TsBtnCommand05, Me.TsBtnCommand06, Me.TsBtnCommand07, Me.TsBtnCommand08, Me.TsBtnCommand09, Me.TsBtnCommand10})
        Me.ToolStripCommand.Location = New System.Drawing.Point(3, 124)
        Me.ToolStripCommand.Name = "ToolStripCommand"
        Me.ToolStripCommand.Size = New System.Drawing.Size(244, 25)
        Me.ToolStripCommand.TabIndex = 5
        Me.ToolStripCommand.Text = "コマンド実行"
        '
        'TsBtnCommand01
        '
        Me.TsBtnCommand01.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnCommand01.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnCommand01.Name = "TsBtnCommand01"
        Me.TsBtnCommand01.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnCommand01.Text = "1"
        '
        'TsBtnCommand02
        '
        Me.TsBtnCommand02.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnCommand02.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnCommand02.Name = "TsBtnCommand02"
        Me.TsBtnCommand02.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnCommand02.Text = "2"
        '
        'TsBtnCommand03
        '
        Me.TsBtnCommand03.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnCommand03.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnCommand03.Name = "TsBtnCommand03"
        Me.TsBtnCommand03.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnCommand03.Text = "3"
        '
        'TsBtnCommand04
        '
        Me.TsBtnCommand04.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnCommand04.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnCommand04.Name = "TsBtnCommand04"
        Me.TsBtnCommand04.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnCommand04.Text = "4"
        '
        'TsBtnCommand05
        '
        Me.TsBtnCommand05.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnCommand05.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnCommand05.Name = "TsBtnCommand05"
        Me.TsBtnCommand05.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnCommand05.Text = "5"
        '
        'TsBtnCommand06
        '
        Me.TsBtnCommand06.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnCommand06.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnCommand06.Name = "TsBtnCommand06"
        Me.TsBtnCommand06.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnCommand06.Text = "6"
        '
        'TsBtnCommand07
        '
        Me.TsBtnCommand07.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnCommand07.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnCommand07.Name = "TsBtnCommand07"
        Me.TsBtnCommand07.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnCommand07.Text = "7"
        '
        'TsBtnCommand08
        '
        Me.TsBtnCommand08.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnCommand08.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnCommand08.Name = "TsBtnCommand08"
        Me.TsBtnCommand08.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnCommand08.Text = "8"
        '
        'TsBtnCommand09
        '
        Me.TsBtnCommand09.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnCommand09.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnCommand09.Name = "TsBtnCommand09"
        Me.TsBtnCommand09.Size = New System.Drawing.Size(23, 22)
        Me.TsBtnCommand09.Text = "9"
        '
        'TsBtnCommand10
        '
        Me.TsBtnCommand10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnCommand10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnCommand10.Name = "TsBtnCommand10"
        Me.TsBtnCommand10.Size = New System.Drawing.Size(25, 22)
        Me.TsBtnCommand10.Text = "10"
        '
        'ToolStripMessageTest
        '
        Me.ToolStripMessageTest.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripMessageTest.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsCboMessageTest, Me.TsBtnMessageTest})
        Me.ToolStripMessageTest.Location = New System.Drawing.Point(3, 149)
        Me.ToolStripMessageTest.Name = "ToolStripMessageTest"
        Me.ToolStripMessageTest.Size = New System.Drawing.Size(173, 25)
        Me.ToolStripMessageTest.TabIndex = 6
        Me.ToolStripMessageTest.Text = "メッセージ出力テスト用"
        '
        'TsCboMessageTest
        '
        Me.TsCboMessageTest.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsCboMessageTest.Items.AddRange(New Object() {"NothingLv", "LogLv", "TextLv", "FileLv", "ErrorLv", "NoActionLv", "WarningLv", "SeriousLv", "MinorLv", "CriticalLv", "SuccessLv", "InformationLv", "MessageOnly", "MessageText"})
        Me.TsCboMessageTest.Name = "TsCboMessageTest"
        Me.TsCboMessageTest.Size = New System.Drawing.Size(90, 25)
        '
        'TsBtnMessageTest
        '
        Me.TsBtnMessageTest.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TsBtnMessageTest.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TsBtnMessageTest.Image = CType(resources.GetObject("TsBtnMessageTest.Image"), System.Drawing.Image)
        Me.TsBtnMessageTest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBtnMessageTest.Name = "TsBtnMessageTest"
        Me.TsBtnMessageTest.Size = New System.Drawing.Size(69, 22)
        Me.TsBtnMessageTest.Text = "出力テスト"
        '
        'FrmTimestamp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(872, 480)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MnuMain
        Me.Name = "FrmTimestamp"
        Me.Text = "ChTimestamp"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MnuMain.ResumeLayout(False)
        Me.MnuMain.PerformLayout()
        Me.ToolStripFolder.ResumeLayout(False)
        Me.ToolStripFolder.PerformLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PicAllFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCurrentFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicParentFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicChildFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CtxtMnuDgvFile.ResumeLayout(False)
        Me.ToolStripTimestamp.ResumeLayout(False)
        Me.ToolStripTimestamp.PerformLayout()
        Me.CtxtMnuTimestamp.ResumeLayout(False)
        Me.ToolStripRename.ResumeLayout(False)
        Me.ToolStripRename.PerformLayout()
        Me.CtxtMnuRename.ResumeLayout(False)
        Me.ToolStripAttributes.ResumeLayout(False)
        Me.ToolStripAttributes.PerformLayout()
        Me.CtxtMnuAttributes.ResumeLayout(False)
        Me.ToolStripCommand.ResumeLayout(False)
        Me.ToolStripCommand.PerformLayout()
        Me.ToolStripMessageTest.ResumeLayout(False)
        Me.ToolStripMessageTest.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
