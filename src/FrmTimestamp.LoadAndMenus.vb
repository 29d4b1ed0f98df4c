' Builds the main window from the settings held in gcXmlConfig, and turns later menu choices back
' into those settings. Form_Load first routes gcMessage output to the text box and status strip.
' It then copies the stored check states, texts, fonts, colours and widths onto the menus, tool
' strips and grid columns, and stacks the enabled tool strips below the menu. Only after all that
' does it hook the resize and splitter handlers. Each View and Tool menu handler flips its own
' check mark, shows or hides a column or strip, and records the new state; Form_FormClosed reads
' the folder, window size and column widths back and saves everything in one call.
Option Explicit On
Imports System.ComponentModel
Partial Public Class FrmTimestamp
    Inherits System.Windows.Forms.Form

#Region "Form_Load"
    ''' <summary>
    ''' Runs once, before the form is shown, and the order of its steps matters: message routing
    ''' comes first, then the strips and their contents, then layout and sizes, and the two event
    ''' handlers are attached last. A maintainer inserting a step should keep it on the correct side
    ''' of SetData and of the AddHandler calls.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cPoint As Point
        Dim cSize As Size
        Dim cLocation As Point

        ' Message routing is set before anything else, so that the per-command debug lines written
        ' further down reach TxtMessage and the status strip rather than a message box.
        gcMessage.pSwMessageToMsgBox = False
        gcMessage.pSwDetailToTextBox = True
        gcMessage.pSwColorToStatusStrip = True
        gcMessage.SetLogTextBox(TxtMessage)
        gcMessage.SetStatusStrip(StatusStrip1)
        gcMessage.SetInitMessage(m_sInitMessage)

        SProDgvFileLoop.Visible = False

        '==========================================================================================
        '   View
        '------------------------------------------------------------------------------------------
        MnuViewItemNo.Checked = gcXmlConfig.pViewNo
        ' Only the check marks are restored here; nothing in this method sets the columns' Visible
        ' from the same flags.
        MnuViewItemAttrString.Checked = gcXmlConfig.pViewAttrString
        MnuViewItemFileName.Checked = gcXmlConfig.pViewFileName
        MnuViewItemExtension.Checked = gcXmlConfig.pViewExtension
        MnuViewItemFullName.Checked = gcXmlConfig.pViewFullName
        MnuViewItemSizeB.Checked = gcXmlConfig.pViewSizeB
        MnuViewItemSizeKB.Checked = gcXmlConfig.pViewSizeKB
        MnuViewItemCreationTime.Checked = gcXmlConfig.pViewCreationTime
        MnuViewItemLastwriteTime.Checked = gcXmlConfig.pViewLastwriteTime
        MnuViewItemLastaccessTime.Checked = gcXmlConfig.pViewLastaccessTime
        '==========================================================================================
        '   Tool
        '------------------------------------------------------------------------------------------
        MnuToolItemTimestamp.Checked = gcXmlConfig.pChkTimestamp
        MnuToolItemRename.Checked = gcXmlConfig.pChkRename
        MnuToolItemAttributes.Checked = gcXmlConfig.pChkAttributes
        MnuToolItemCommand.Checked = gcXmlConfig.pChkCommand

        ' These three options are only shown as checks here and stored by their click handlers;
        ' nothing in this file acts on them.
        MnuToolItemConfigPasteLastwriteTime.Checked = gcXmlConfig.pChkPasteLastwriteTime
        MnuToolItemConfigDefaultValue.Checked = gcXmlConfig.pChkDefaultValue
        MnuToolItemConfigDeleteMessage.Checked = gcXmlConfig.pChkDeleteMessage
        '==========================================================================================
        '   DataGridView
        '------------------------------------------------------------------------------------------
        cPoint.X = 2
        ' The grid sits 2 pixels in from the panel corner and is made 5 narrower and 7 shorter
        ' than the panel. For a 400 by 300 panel that gives a 395 by 293 grid.
        cPoint.Y = 2
        cSize.Width = SplitContainer1.Panel1.Width - 5
        cSize.Height = SplitContainer1.Panel1.Height - 7
        DgvFile.Location = cPoint
        DgvFile.Size = cSize
        '==========================================================================================
        '   TextBox
        '------------------------------------------------------------------------------------------
        cPoint.X = 2
        ' The message box gets the same 2-pixel offset and the same 5 and 7 pixel margins inside
        ' the lower panel, so for a 400 by 120 panel it becomes 395 by 113.
        cPoint.Y = 2
        cSize.Width = SplitContainer1.Panel2.Width - 5
        cSize.Height = SplitContainer1.Panel2.Height - 7
        TxtMessage.Location = cPoint
        TxtMessage.Size = cSize
        '==========================================================================================
        '   ToolStripFolder
        '------------------------------------------------------------------------------------------
        TsCboFolder.Items.Add(gcXmlConfig.pHomeDirectory)
        TsCboFolder.Font = gcXmlConfig.pFontText
        TsCboFolder.Text = gcXmlConfig.pHomeDirectory
        TsCboFolder.ForeColor = gcXmlConfig.pForeColor
        TsCboFolder.BackColor = gcXmlConfig.pBackColorEnabled
        '==========================================================================================
        '   ToolStripTimestamp
        '------------------------------------------------------------------------------------------
        ToolStripTimestamp.Visible = gcXmlConfig.pChkTimestamp

        ' The three time boxes start from the configured default texts; their widths below come
        ' from the same settings as the matching grid columns.
        TsTxtCreationTime.Text = gcXmlConfig.eDefaultCreationTime
        TsTxtLastwriteTime.Text = gcXmlConfig.eDefaultLastwriteTime
        TsTxtLastaccessTime.Text = gcXmlConfig.eDefaultLastaccessTime
        TsTxtCreationTime.ForeColor = gcXmlConfig.pForeColor
        TsTxtLastwriteTime.ForeColor = gcXmlConfig.pForeColor
        TsTxtLastaccessTime.ForeColor = gcXmlConfig.pForeColor
        TsTxtCreationTime.BackColor = gcXmlConfig.pBackColorEnabled
        TsTxtLastwriteTime.BackColor = gcXmlConfig.pBackColorEnabled
        TsTxtLastaccessTime.BackColor = gcXmlConfig.pBackColorEnabled

        ' AutoSize must be off before Width is set, otherwise the tool strip recomputes the box's
        ' width itself and the configured width is ignored.
        TsTxtCreationTime.AutoSize = False
        TsTxtCreationTime.Width = gcXmlConfig.pWidthCreationTime
        TsTxtLastwriteTime.AutoSize = False
        TsTxtLastwriteTime.Width = gcXmlConfig.pWidthLastwriteTime
        TsTxtLastaccessTime.AutoSize = False
        TsTxtLastaccessTime.Width = gcXmlConfig.pWidthLastaccessTime
        ' Mono lays a tool strip text box out at the width of its text, whatever its AutoSize and
        ' Width, but keeps the hosted TextBox's MinimumSize: the same width given there holds each
        ' box on its strip. Windows is unaffected by it.
        TsTxtCreationTime.TextBox.MinimumSize = New Size(TsTxtCreationTime.Width, 0)
        TsTxtLastwriteTime.TextBox.MinimumSize = New Size(TsTxtLastwriteTime.Width, 0)
        TsTxtLastaccessTime.TextBox.MinimumSize = New Size(TsTxtLastaccessTime.Width, 0)
        ' Called only after the default texts and colours are in place.
        ToolStripTimestampExecute_Disable()

        TsLblCreationTime.Font = gcXmlConfig.pFontLabel
        TsLblLastwriteTime.Font = gcXmlConfig.pFontLabel
        TsLblLastaccessTime.Font = gcXmlConfig.pFontLabel
        TsBtnTimePaste.Font = gcXmlConfig.pFontLabel
        TsTxtCreationTime.Font = gcXmlConfig.pFontText
        TsTxtLastwriteTime.Font = gcXmlConfig.pFontText
        TsTxtLastaccessTime.Font = gcXmlConfig.pFontText

        ' The Copy and Clear buttons are optional, each following its own view setting; the Clear
        ' setting is shared with the rename and attribute strips.
        TsBtnTimeCopy.Visible = gcXmlConfig.pViewTsBtnCopy
        TsBtnTimeClear.Visible = gcXmlConfig.pViewTsBtnClear
        '==========================================================================================
        '   ToolStripRename
        '------------------------------------------------------------------------------------------
        ToolStripRename.Visible = gcXmlConfig.pChkRename

        ' The four rename boxes take their default texts from configuration, but unlike the time
        ' boxes they keep their designer widths.
        TsTxtRenameFirst.Text = gcXmlConfig.eDefaultRenameFirst
        TsTxtRenameLength.Text = gcXmlConfig.eDefaultRenameLength
        TsTxtRenameStart.Text = gcXmlConfig.eDefaultRenameStart
        TsTxtRenameStep.Text = gcXmlConfig.eDefaultRenameStep
        TsTxtRenameFirst.ForeColor = gcXmlConfig.pForeColor
        TsTxtRenameLength.ForeColor = gcXmlConfig.pForeColor
        TsTxtRenameStart.ForeColor = gcXmlConfig.pForeColor
        TsTxtRenameStep.ForeColor = gcXmlConfig.pForeColor
        TsTxtRenameFirst.BackColor = gcXmlConfig.pBackColorEnabled
        TsTxtRenameLength.BackColor = gcXmlConfig.pBackColorEnabled
        TsTxtRenameStart.BackColor = gcXmlConfig.pBackColorEnabled
        TsTxtRenameStep.BackColor = gcXmlConfig.pBackColorEnabled
        ' Called once the default texts and colours are set, as for the timestamp strip.
        ToolStripRename_Disable()

        TsLblRenameFirst.Font = gcXmlConfig.pFontLabel
        TsLblRenameLength.Font = gcXmlConfig.pFontLabel
        TsLblRenameStart.Font = gcXmlConfig.pFontLabel
        TsLblRenameStep.Font = gcXmlConfig.pFontLabel
        TsBtnRenameExec.Font = gcXmlConfig.pFontLabel
        TsTxtRenameFirst.Font = gcXmlConfig.pFontText
        TsTxtRenameLength.Font = gcXmlConfig.pFontText
        TsTxtRenameStart.Font = gcXmlConfig.pFontText
        TsTxtRenameStep.Font = gcXmlConfig.pFontText

        TsBtnRenameClear.Visible = gcXmlConfig.pViewTsBtnClear
        ' The designer's widths, held on Mono as the timestamp boxes' are. Mono lays a row of strips
        ' out again only when one of them changes size: resized here, the rename strip moves the
        ' attribute strip of its row to its right edge. Left to one pass with the attribute strip's
        ' own resize, that move is lost and the two strips overlap.
        TsTxtRenameFirst.TextBox.MinimumSize = New Size(140, 0)
        TsTxtRenameLength.TextBox.MinimumSize = New Size(26, 0)
        TsTxtRenameStart.TextBox.MinimumSize = New Size(34, 0)
        TsTxtRenameStep.TextBox.MinimumSize = New Size(34, 0)
        ' PreferredSize already includes the minimum sizes set just above, so this assignment must
        ' come after them to give the strip its final width.
        ToolStripRename.Width = ToolStripRename.PreferredSize.Width
        '==========================================================================================
        '   ToolStripAttributes
        '------------------------------------------------------------------------------------------
        ToolStripAttributes.Visible = gcXmlConfig.pChkAttributes

        ' The attribute box shares pWidthAttrString with the ATTR_STRING grid column. Because
        ' Form_FormClosed saves that column's width, resizing the column also resizes this box at
        ' the next start.
        TsTxtAttrString.Text = gcXmlConfig.eDefaultAttrString
        TsTxtAttrString.ForeColor = gcXmlConfig.pForeColor
        TsTxtAttrString.BackColor = gcXmlConfig.pBackColorEnabled
        TsTxtAttrString.AutoSize = False
        TsTxtAttrString.Width = gcXmlConfig.pWidthAttrString
        TsTxtAttrString.TextBox.MinimumSize = New Size(TsTxtAttrString.Width, 0)
        ToolStripAttributes_Disable()

        TsLblAttrString.Font = gcXmlConfig.pFontLabel
        TsBtnAttrPaste.Font = gcXmlConfig.pFontLabel
        TsTxtAttrString.Font = gcXmlConfig.pFontText

        TsBtnAttrCopy.Visible = gcXmlConfig.pViewTsBtnCopy
        TsBtnAttrClear.Visible = gcXmlConfig.pViewTsBtnClear
        '==========================================================================================
        '   ToolStripCommand
        '------------------------------------------------------------------------------------------
        Dim iCount As Integer
        Dim cToolStripButton As ToolStripButton

        ' With no commands configured, both the menu item and the strip are hidden whatever
        ' pChkCommand says. The menu item is then unreachable, so the stored choice cannot change
        ' during the session.
        If gcXmlConfig.m_cCommand.pCount = 0 Then
            MnuToolItemCommand.Visible = False
            ToolStripCommand.Visible = False
        Else
            MnuToolItemCommand.Visible = True
            ToolStripCommand.Visible = gcXmlConfig.pChkCommand

            ' Command indexes are mapped to the ten designer buttons 01 to 10. Any index from 10
            ' upward leaves the loop through Case Else, so at most ten commands get a button even
            ' when pCommandMax is larger.
            For iCount = 0 To gcXmlConfig.m_cCommand.pCommandMax - 1
                Select Case iCount
                    Case 0
                        cToolStripButton = TsBtnCommand01
                    Case 1
                        cToolStripButton = TsBtnCommand02
                    Case 2
                        cToolStripButton = TsBtnCommand03
                    Case 3
                        cToolStripButton = TsBtnCommand04
                    Case 4
                        cToolStripButton = TsBtnCommand05
                    Case 5
                        cToolStripButton = TsBtnCommand06
                    Case 6
                        cToolStripButton = TsBtnCommand07
                    Case 7
                        cToolStripButton = TsBtnCommand08
                    Case 8
                        cToolStripButton = TsBtnCommand09
                    Case 9
                        cToolStripButton = TsBtnCommand10
                    Case Else
                        Exit For
                End Select

                ' A command of type CommandNothing only hides its button, and it also skips the
                ' debug listing further down.
                If gcXmlConfig.m_cCommand.pCommandType(iCount) = ChTimestamp.ClsCommand.EnumCommandType.CommandNothing Then
                    cToolStripButton.Visible = False
                Else
                    ' The display style is chosen from whether an image path and a text are given.
                    ' With neither, the style is Text and the button keeps its designer text. With
                    ' text only, the style is Text. With an image only, the style is Image, and
                    ' with both it is ImageAndText. The label font is applied only when configured
                    ' text is used.
                    If gcXmlConfig.m_cCommand.pBtnImage(iCount) = "" Then
                        If gcXmlConfig.m_cCommand.pBtnText(iCount) = "" Then
                            cToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
                        Else
                            cToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Text
                            cToolStripButton.Text = gcXmlConfig.m_cCommand.pBtnText(iCount)
                            cToolStripButton.Font = gcXmlConfig.pFontLabel
                        End If
                    Else
                        If gcXmlConfig.m_cCommand.pBtnText(iCount) = "" Then
                            cToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
                            ' Image.FromFile loads the picture from the configured path at
                            ' start-up.
                            cToolStripButton.Image = Image.FromFile(gcXmlConfig.m_cCommand.pBtnImage(iCount))
                        Else
                            cToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                            cToolStripButton.Image = Image.FromFile(gcXmlConfig.m_cCommand.pBtnImage(iCount))
                            cToolStripButton.Text = gcXmlConfig.m_cCommand.pBtnText(iCount)
                            cToolStripButton.Font = gcXmlConfig.pFontLabel
                        End If
                    End If
                    ' The tooltip is set for every button that is shown, even when it is empty.
                    cToolStripButton.ToolTipText = gcXmlConfig.m_cCommand.pBtnToolTipText(iCount)

                    ' In the Debug configuration, each shown command writes two TextLv lines to
                    ' the log. The first holds the index as two digits (index 3 prints as 03), the
                    ' command type, image path, text and tooltip; the second, indented, holds the
                    ' command name and argument.
                    If gcXmlConfig.pSolusion = ClsXmlConfig.eSolusion.Debug Then
                        '------------------------------------------------------------------------------
                        '   gcMessage : TextLv
                        '------------------------------------------------------------------------------
                        With gcMessage
                            .pErrorLevel = ClsMessage.eErrorLevel.TextLv
                            .pErrorMessage = String.Format("[{0:00}:{1}][{2}][{3}][{4}]", iCount _
                                                                                        , gcXmlConfig.m_cCommand.pCommandType(iCount) _
                                                                                        , gcXmlConfig.m_cCommand.pBtnImage(iCount) _
                                                                                        , gcXmlConfig.m_cCommand.pBtnText(iCount) _
                                                                                        , gcXmlConfig.m_cCommand.pBtnToolTipText(iCount))
                            .pErrorDetail = ""
                            .pErrorException = ""
                            .Output()
                        End With
                        '------------------------------------------------------------------------------
                        '   gcMessage : TextLv
                        '------------------------------------------------------------------------------
                        With gcMessage
                            .pErrorLevel = ClsMessage.eErrorLevel.TextLv
                            .pErrorMessage = String.Format("    [{0}][{1}]", gcXmlConfig.m_cCommand.pCommandName(iCount) _
                                                                          , gcXmlConfig.m_cCommand.pCommandArgument(iCount))
                            .pErrorDetail = ""
                            .pErrorException = ""
                            .Output()
                        End With
                    End If
                End If
            Next
        End If
        '==========================================================================================
        '   ToolStripMessageTest
        '------------------------------------------------------------------------------------------
        If gcXmlConfig.pSolusion = ClsXmlConfig.eSolusion.Debug Then
            ' In both branches the strip stays hidden; only the Debug branch also presets the
            ' combo text.
            ToolStripMessageTest.Visible = False                                                    '---------- "False" or "True"
            TsBtnMessageTest.Font = gcXmlConfig.pFontLabel
            TsCboMessageTest.Font = gcXmlConfig.pFontText
            TsCboMessageTest.Text = "ErrorLv"
        Else
            ToolStripMessageTest.Visible = False
            TsBtnMessageTest.Font = gcXmlConfig.pFontLabel
            TsCboMessageTest.Font = gcXmlConfig.pFontText
        End If
        '==========================================================================================
        '   DataGridView
        '------------------------------------------------------------------------------------------
        SetData(gcXmlConfig.pHomeDirectory)

        ' Layout runs down the window. The menu sits at 0, and each strip that is placed goes at
        ' the running cPoint.Y, which then grows by that strip's height.
        cPoint.X = 0
        cPoint.Y = 0
        MnuMain.Location = cPoint

        cPoint.X = 0
        cPoint.Y = MnuMain.Location.Y + MnuMain.Height
        ToolStripFolder.Location = cPoint

        cPoint.X = 0
        cPoint.Y = ToolStripFolder.Location.Y + ToolStripFolder.Height
        ' Placement follows the stored check flags, not the strips' Visible properties. A strip
        ' whose flag is off takes no row space, and the next strip moves up into its place.
        If gcXmlConfig.pChkTimestamp = True Then
            ToolStripTimestamp.Location = cPoint

            cPoint.X = 0
            cPoint.Y = ToolStripTimestamp.Location.Y + ToolStripTimestamp.Height
        End If

        If gcXmlConfig.pChkRename = True Then
            ToolStripRename.Location = cPoint

            cPoint.X = 0
            cPoint.Y = ToolStripRename.Location.Y + ToolStripRename.Height
        End If

        '//// The top position is changed in proper place.
        If gcXmlConfig.pChkAttributes = True Then
            ' With the rename strip placed, the attribute strip shares its row, just to the right
            ' of it. Subtracting the rename height from cPoint.Y recovers the rename strip's top.
            ' For example, with rename at y 74 and height 25, cPoint.Y is 99 and the attribute
            ' strip goes to x = rename width, y 74. cPoint.Y is then not advanced, because no new
            ' row was used.
            If gcXmlConfig.pChkRename = True Then
                cLocation.X = ToolStripRename.Location.X + ToolStripRename.Width
                cLocation.Y = cPoint.Y - ToolStripRename.Height
                ToolStripAttributes.Location = cLocation
            Else
                ToolStripAttributes.Location = cPoint

                cPoint.X = 0
                cPoint.Y = ToolStripAttributes.Location.Y + ToolStripAttributes.Height
            End If
        End If

        ' This follows pChkCommand even when the strip was hidden above for having no commands, so
        ' a hidden strip can still be given a row position.
        If gcXmlConfig.pChkCommand = True Then
            ToolStripCommand.Location = cPoint

            cPoint.X = 0
            cPoint.Y = ToolStripCommand.Location.Y + ToolStripCommand.Height
        End If

        ' In the Debug configuration the message test strip is positioned even though it was set
        ' hidden above.
        If gcXmlConfig.pSolusion = ClsXmlConfig.eSolusion.Debug Then
            ToolStripMessageTest.Location = cPoint

            cPoint.X = 0
            cPoint.Y = ToolStripMessageTest.Location.Y + ToolStripMessageTest.Height
        End If

        ' Mono keeps every strip, shown or hidden, in a row of the top panel, but sizes the panel by
        ' flowing the shown strips across the window's width: the panel is held as tall as its rows.
        With ToolStripContainer1.TopToolStripPanel
            ' A width of 0 leaves the panel's width unconstrained; only the height is held, at the
            ' bottom of its last row. For example, if that row ends at y 124, the panel is at
            ' least 124 high.
            .MinimumSize = New Size(0, .Rows(.Rows.Length - 1).Bounds.Bottom)
        End With

        ' Window size and splitter distance are applied while Form_Resize and
        ' SplitContainer_SplitterMoved are not yet attached, so these assignments cannot write a
        ' transient value back into gcXmlConfig.
        Me.Size = gcXmlConfig.pWindowSize
        SplitContainer1.SplitterDistance = gcXmlConfig.pSplitterDistance

        ' Each column is looked up by name, and these names must match DgvFile's columns.
        ' Form_FormClosed reads the same names back, and the time and attribute widths are shared
        ' with the strip text boxes set earlier.
        DgvFile.Columns.Item("FILE_IMAGE").Width = gcXmlConfig.pWidthFileImage
        DgvFile.Columns.Item("NO").Width = gcXmlConfig.pWidthNo
        DgvFile.Columns.Item("ATTR_STRING").Width = gcXmlConfig.pWidthAttrString
        DgvFile.Columns.Item("FILE_NAME").Width = gcXmlConfig.pWidthFileName
        DgvFile.Columns.Item("EXTENSION").Width = gcXmlConfig.pWidthExtension
        DgvFile.Columns.Item("FULL_NAME").Width = gcXmlConfig.pWidthFullName
        DgvFile.Columns.Item("SIZE_B").Width = gcXmlConfig.pWidthSizeB
        DgvFile.Columns.Item("SIZE_KB").Width = gcXmlConfig.pWidthSizeKB
        DgvFile.Columns.Item("CREATION_TIME").Width = gcXmlConfig.pWidthCreationTime
        DgvFile.Columns.Item("LASTWRITE_TIME").Width = gcXmlConfig.pWidthLastwriteTime
        DgvFile.Columns.Item("LASTACCESS_TIME").Width = gcXmlConfig.pWidthLastaccessTime

        DgvFile.Font = gcXmlConfig.pFontText

        If gcXmlConfig.pSolusion = ClsXmlConfig.eSolusion.Debug Then
            ' In the Debug configuration, a settings listing is produced once the form is fully
            ' set up.
            DebugXmlConfigList()
        End If

        ' These handlers are attached only here, after every size set during load, so they see
        ' only resizes and splitter moves made later.
        AddHandler Me.Resize, AddressOf Me.Form_Resize
        AddHandler SplitContainer1.SplitterMoved, AddressOf Me.SplitContainer_SplitterMoved
    End Sub

    ''' <summary>
    ''' Resizing the window can move the splitter, so its distance is recorded here as well as on
    ''' SplitterMoved. While the window is maximized nothing is recorded, so the normal-window split
    ''' survives until the next start.
    ''' </summary>
    Private Sub Form_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.WindowState <> FormWindowState.Maximized Then
            gcXmlConfig.pSplitterDistance = SplitContainer1.SplitterDistance
        End If
    End Sub

    ''' <summary>
    ''' This keeps the same rule as Form_Resize: a splitter moved while maximized is not stored.
    ''' </summary>
    Private Sub SplitContainer_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs)
        If Me.WindowState <> FormWindowState.Maximized Then
            gcXmlConfig.pSplitterDistance = SplitContainer1.SplitterDistance
        End If
    End Sub

    ''' <summary>
    ''' Keeps the folder shown, the window size and the column widths with the other settings in
    ''' ChTimestamp.xml for the next start. The size is kept only while the window is not maximized,
    ''' as the splitter distance is.
    ''' </summary>
    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Save is the only call in this file that persists settings. The menu handlers below only
        ' change gcXmlConfig in memory, so their choices are written here along with the folder,
        ' size and widths.
        gcXmlConfig.pHomeDirectory = TsCboFolder.Text
        If Me.WindowState <> FormWindowState.Maximized Then
            gcXmlConfig.pWindowSize = Me.Size
        End If
        gcXmlConfig.pWidthFileImage = DgvFile.Columns.Item("FILE_IMAGE").Width
        gcXmlConfig.pWidthNo = DgvFile.Columns.Item("NO").Width
        gcXmlConfig.pWidthAttrString = DgvFile.Columns.Item("ATTR_STRING").Width
        gcXmlConfig.pWidthFileName = DgvFile.Columns.Item("FILE_NAME").Width
        gcXmlConfig.pWidthExtension = DgvFile.Columns.Item("EXTENSION").Width
        gcXmlConfig.pWidthFullName = DgvFile.Columns.Item("FULL_NAME").Width
        gcXmlConfig.pWidthSizeB = DgvFile.Columns.Item("SIZE_B").Width
        gcXmlConfig.pWidthSizeKB = DgvFile.Columns.Item("SIZE_KB").Width
        gcXmlConfig.pWidthCreationTime = DgvFile.Columns.Item("CREATION_TIME").Width
        gcXmlConfig.pWidthLastwriteTime = DgvFile.Columns.Item("LASTWRITE_TIME").Width
        gcXmlConfig.pWidthLastaccessTime = DgvFile.Columns.Item("LASTACCESS_TIME").Width
        gcXmlConfig.Save()
    End Sub

    Private Sub MnuFileItemQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuFileItemQuit.Click
        Me.Close()
    End Sub
#End Region

#Region "MnuEdit"
    ''' <summary>
    ''' Calls SetInitMessage with the same m_sInitMessage that Form_Load passes at start-up.
    ''' </summary>
    Private Sub MnuEditItemTextClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditItemTextClear.Click
        gcMessage.SetInitMessage(m_sInitMessage)
    End Sub

    Private Sub MnuEditItemFileDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditItemFileDelete.Click
        FileDeleteExec()
    End Sub
#End Region

#Region "MnuView"
    ''' <summary>
    ''' The handler flips Checked itself. If CheckOnClick were also set on the item, the item would
    ''' flip twice and the column would end up out of step with its check mark. The new state is
    ''' stored in gcXmlConfig and reaches disk only at close. The View handlers below all follow
    ''' this same pattern, each for its own column.
    ''' </summary>
    Private Sub MnuViewItemNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuViewItemNo.Click

        If MnuViewItemNo.Checked = False Then
            MnuViewItemNo.Checked = True
            DgvFile.Columns.Item("NO").Visible = True
        Else
            MnuViewItemNo.Checked = False
            DgvFile.Columns.Item("NO").Visible = False
        End If
        gcXmlConfig.pViewNo = MnuViewItemNo.Checked
    End Sub

    Private Sub MnuViewItemAttrString_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuViewItemAttrString.Click

        If MnuViewItemAttrString.Checked = False Then
            MnuViewItemAttrString.Checked = True
            DgvFile.Columns.Item("ATTR_STRING").Visible = True
        Else
            MnuViewItemAttrString.Checked = False
            DgvFile.Columns.Item("ATTR_STRING").Visible = False
        End If
        gcXmlConfig.pViewAttrString = MnuViewItemAttrString.Checked
    End Sub

    Private Sub MnuViewItemFileName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuViewItemFileName.Click

        If MnuViewItemFileName.Checked = False Then
            MnuViewItemFileName.Checked = True
            DgvFile.Columns.Item("FILE_NAME").Visible = True
        Else
            MnuViewItemFileName.Checked = False
            DgvFile.Columns.Item("FILE_NAME").Visible = False
        End If
        gcXmlConfig.pViewFileName = MnuViewItemFileName.Checked
    End Sub

    Private Sub MnuViewItemExtension_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuViewItemExtension.Click

        If MnuViewItemExtension.Checked = False Then
            MnuViewItemExtension.Checked = True
            DgvFile.Columns.Item("EXTENSION").Visible = True
        Else
            MnuViewItemExtension.Checked = False
            DgvFile.Columns.Item("EXTENSION").Visible = False
        End If
        gcXmlConfig.pViewExtension = MnuViewItemExtension.Checked
    End Sub

    Private Sub MnuViewItemFullName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuViewItemFullName.Click

        If MnuViewItemFullName.Checked = False Then
            MnuViewItemFullName.Checked = True
            DgvFile.Columns.Item("FULL_NAME").Visible = True
        Else
            MnuViewItemFullName.Checked = False
            DgvFile.Columns.Item("FULL_NAME").Visible = False
        End If
        gcXmlConfig.pViewFullName = MnuViewItemFullName.Checked
    End Sub

    Private Sub MnuViewItemSizeB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuViewItemSizeB.Click

        If MnuViewItemSizeB.Checked = False Then
            MnuViewItemSizeB.Checked = True
            DgvFile.Columns.Item("SIZE_B").Visible = True
        Else
            MnuViewItemSizeB.Checked = False
            DgvFile.Columns.Item("SIZE_B").Visible = False
        End If
        gcXmlConfig.pViewSizeB = MnuViewItemSizeB.Checked
    End Sub

    Private Sub MnuViewItemSizeKB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuViewItemSizeKB.Click

        If MnuViewItemSizeKB.Checked = False Then
            MnuViewItemSizeKB.Checked = True
            DgvFile.Columns.Item("SIZE_KB").Visible = True
        Else
            MnuViewItemSizeKB.Checked = False
            DgvFile.Columns.Item("SIZE_KB").Visible = False
        End If
        gcXmlConfig.pViewSizeKB = MnuViewItemSizeKB.Checked
    End Sub

    Private Sub MnuViewItemCreationTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuViewItemCreationTime.Click

        If MnuViewItemCreationTime.Checked = False Then
            MnuViewItemCreationTime.Checked = True
            DgvFile.Columns.Item("CREATION_TIME").Visible = True
        Else
            MnuViewItemCreationTime.Checked = False
            DgvFile.Columns.Item("CREATION_TIME").Visible = False
        End If
        gcXmlConfig.pViewCreationTime = MnuViewItemCreationTime.Checked
    End Sub

    Private Sub MnuViewItemLastwriteTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuViewItemLastwriteTime.Click

        If MnuViewItemLastwriteTime.Checked = False Then
            MnuViewItemLastwriteTime.Checked = True
            DgvFile.Columns.Item("LASTWRITE_TIME").Visible = True
        Else
            MnuViewItemLastwriteTime.Checked = False
            DgvFile.Columns.Item("LASTWRITE_TIME").Visible = False
        End If
        gcXmlConfig.pViewLastwriteTime = MnuViewItemLastwriteTime.Checked
    End Sub

    Private Sub MnuViewItemLastaccessTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuViewItemLastaccessTime.Click

        If MnuViewItemLastaccessTime.Checked = False Then
            MnuViewItemLastaccessTime.Checked = True
            DgvFile.Columns.Item("LASTACCESS_TIME").Visible = True
        Else
            MnuViewItemLastaccessTime.Checked = False
            DgvFile.Columns.Item("LASTACCESS_TIME").Visible = False
        End If
        gcXmlConfig.pViewLastaccessTime = MnuViewItemLastaccessTime.Checked
    End Sub
#End Region

#Region "MnuTool"
    ''' <summary>
    ''' The strip is shown or hidden without redoing the layout from Form_Load, so its row position
    ''' stays as it was computed at start-up. The stored flag then decides placement at the next
    ''' start.
    ''' </summary>
    Private Sub MnuToolItemTimestamp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuToolItemTimestamp.Click
        If MnuToolItemTimestamp.Checked = False Then
            MnuToolItemTimestamp.Checked = True
            ToolStripTimestamp.Visible = True
        Else
            MnuToolItemTimestamp.Checked = False
            ToolStripTimestamp.Visible = False
        End If
        gcXmlConfig.pChkTimestamp = MnuToolItemTimestamp.Checked
    End Sub

    Private Sub MnuToolItemRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuToolItemRename.Click
        If MnuToolItemRename.Checked = False Then
            MnuToolItemRename.Checked = True
            ToolStripRename.Visible = True
        Else
            MnuToolItemRename.Checked = False
            ToolStripRename.Visible = False
        End If
        gcXmlConfig.pChkRename = MnuToolItemRename.Checked
    End Sub

    ''' <summary>
    ''' Hiding this strip does not move the rename strip it may share a row with; only its own
    ''' visibility changes.
    ''' </summary>
    Private Sub MnuToolItemAttributes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuToolItemAttributes.Click
        If MnuToolItemAttributes.Checked = False Then
            MnuToolItemAttributes.Checked = True
            ToolStripAttributes.Visible = True
        Else
            MnuToolItemAttributes.Checked = False
            ToolStripAttributes.Visible = False
        End If
        gcXmlConfig.pChkAttributes = MnuToolItemAttributes.Checked
    End Sub

    ''' <summary>
    ''' The menu item exists only when at least one command is configured, because Form_Load hides
    ''' it when the command count is 0.
    ''' </summary>
    Private Sub MnuToolItemCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuToolItemCommand.Click
        If MnuToolItemCommand.Checked = False Then
            MnuToolItemCommand.Checked = True
            ToolStripCommand.Visible = True
        Else
            MnuToolItemCommand.Checked = False
            ToolStripCommand.Visible = False
        End If
        gcXmlConfig.pChkCommand = MnuToolItemCommand.Checked
    End Sub

    ''' <summary>
    ''' This handler and the next two only flip and store a check; nothing in this file acts on
    ''' them.
    ''' </summary>
    Private Sub MnuToolItemConfigPasteLastwriteTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuToolItemConfigPasteLastwriteTime.Click
        If MnuToolItemConfigPasteLastwriteTime.Checked = False Then
            MnuToolItemConfigPasteLastwriteTime.Checked = True
        Else
            MnuToolItemConfigPasteLastwriteTime.Checked = False
        End If
        gcXmlConfig.pChkPasteLastwriteTime = MnuToolItemConfigPasteLastwriteTime.Checked
    End Sub

    Private Sub MnuToolItemConfigDefaultValue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuToolItemConfigDefaultValue.Click
        If MnuToolItemConfigDefaultValue.Checked = False Then
            MnuToolItemConfigDefaultValue.Checked = True
        Else
            MnuToolItemConfigDefaultValue.Checked = False
        End If
        gcXmlConfig.pChkDefaultValue = MnuToolItemConfigDefaultValue.Checked
    End Sub

    Private Sub MnuToolItemConfigDeleteMessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuToolItemConfigDeleteMessage.Click
        If MnuToolItemConfigDeleteMessage.Checked = False Then
            MnuToolItemConfigDeleteMessage.Checked = True
        Else
            MnuToolItemConfigDeleteMessage.Checked = False
        End If
        gcXmlConfig.pChkDeleteMessage = MnuToolItemConfigDeleteMessage.Checked
    End Sub
#End Region

#Region "MnuHelp"
    Private Sub MnuHelpItemVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuHelpItemVersion.Click
        ' The main form is repainted before the modal version dialog blocks this thread, so the
        ' window under the dialog is fully drawn.
        Refresh()

        FrmVersion.ShowDialog()
    End Sub
#End Region

#Region "CtxtMnuTimestamp"
    ''' <summary>
    ''' Setting e.Cancel suppresses the menu entirely when context menus are turned off in
    ''' configuration. Otherwise Clear is enabled exactly when the paste button is disabled, and
    ''' Copy needs at least one row in the grid and at least one selected row. The one-row and
    ''' multi-row branches give the same result.
    ''' </summary>
    Private Sub CtxtMnuTimestamp_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CtxtMnuTimestamp.Opening
        Dim cDataGridView As DataGridView

        If gcXmlConfig.pViewContextMenuStrip = False Then
            e.Cancel = True
        Else
            If TsBtnTimePaste.Enabled = True Then
                CtxtMnuTimestampClear.Enabled = False
            Else
                CtxtMnuTimestampClear.Enabled = True
            End If

            cDataGridView = DgvFile
            If cDataGridView.RowCount = 0 Then
                CtxtMnuTimestampCopy.Enabled = False
            Else
                If cDataGridView.SelectedRows.Count = 0 Then
                    CtxtMnuTimestampCopy.Enabled = False
                ElseIf cDataGridView.SelectedRows.Count = 1 Then
                    CtxtMnuTimestampCopy.Enabled = True
                Else
                    CtxtMnuTimestampCopy.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub CtxtMnuTimestampCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuTimestampCopy.Click
        TimestampCopy()
    End Sub

    Private Sub CtxtMnuTimestampClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuTimestampClear.Click
        TimestampClear()
    End Sub
#End Region

#Region "CtxtMnuRename"
    ''' <summary>
    ''' As with the timestamp menu, Clear is offered only while the rename execute button is
    ''' disabled. This menu has no Copy item, so the grid is not checked.
    ''' </summary>
    Private Sub CtxtMnuRename_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CtxtMnuRename.Opening
        If gcXmlConfig.pViewContextMenuStrip = False Then
            e.Cancel = True
        Else
            If TsBtnRenameExec.Enabled = True Then
                CtxtMnuRenameClear.Enabled = False
            Else
                CtxtMnuRenameClear.Enabled = True
            End If
        End If
    End Sub

    Private Sub CtxtMnuRenameClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtxtMnuRenameClear.Click
        RenameClear()
    End Sub
#End Region

#Region "CtxtMnuAttributes"
    ''' <summary>
    ''' Same rules as the timestamp context menu: Clear is enabled exactly when the attribute paste
    ''' button is disabled, and Copy needs a non-empty grid with at least one selected row.
    ''' </summary>
    Private Sub CtxtMnuAttributes_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CtxtMnuAttributes.Opening
        Dim cDataGridView As DataGridView

        If gcXmlConfig.pViewContextMenuStrip = False Then
            e.Cancel = True
        Else
            If TsBtnAttrPaste.Enabled = True Then
                CtxtMnuAttributesClear.Enabled = False
            Else
                CtxtMnuAttributesClear.Enabled = True
            End If

            cDataGridView = DgvFile
            If cDataGridView.RowCount = 0 Then
                CtxtMnuAttributesCopy.Enabled = False
            Else
                If cDataGridView.SelectedRows.Count = 0 Then
                    CtxtMnuAttributesCopy.Enabled = False
                ElseIf cDataGridView.SelectedRows.Count = 1 Then
                    CtxtMnuAttributesCopy.Enabled = True
                Else
                    CtxtMnuAttributesCopy.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub CtxtMnuAttributesCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuAttributesCopy.Click
        AttrStringCopy()
    End Sub

    Private Sub CtxtMnuAttributesClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuAttributesClear.Click
        AttrStringClear()
    End Sub
#End Region

End Class
