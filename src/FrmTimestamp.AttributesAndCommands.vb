' Toolbar handlers for the timestamp form. They switch the attribute and rename input groups
' between an editable state and a locked state, check an attribute mask before locking it, run one
' of ten configured commands against the rows selected in DgvFile, and let the user fire a test
' message at any error level. Nearly every outcome is reported the same way: fill the level,
' message, detail and exception properties of the shared gcMessage, then call Output. The
' configured colours and the command table both come from the shared gcXmlConfig. The command path
' goes from button name to index, then per-row argument building, echo, Execute, and finally the
' captured output.
Partial Public Class FrmTimestamp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every instance of the form. Its properties persist between Output calls, so each
    ''' report here sets detail and exception to "" explicitly, which keeps text from an earlier
    ''' message from being carried along.
    ''' </summary>
    Public Shared gcMessage As New ClsMessage
    ''' <summary>
    ''' Supplies the enabled and disabled back colours used by the lock toggles. It also supplies
    ''' m_cCommand, whose slots 0 to 9 are driven by the ten command buttons.
    ''' </summary>
    Public Shared gcXmlConfig As New ClsXmlConfig

#Region "ツールバーの状態を設定するメソッド群"

    ''' <summary>
    ''' Puts the rename group into its locked state. Execute becomes available, Check is swapped for
    ''' Protect, and the four serial-number boxes become read-only. This follows the same pattern as
    ''' ToolStripAttributes_Enable.
    ''' </summary>
    Private Sub ToolStripRename_Enable()
        TsBtnRenameExec.Enabled = True
        TsBtnRenameCheck.Visible = False
        TsBtnRenameProtect.Visible = True
        TsBtnRenameClear.Enabled = False
        TsTxtRenameFirst.Enabled = False
        TsTxtRenameLength.Enabled = False
        TsTxtRenameStart.Enabled = False
        TsTxtRenameStep.Enabled = False
        ' Setting the colour explicitly makes the locked boxes match the configured disabled
        ' colour instead of the default grey.
        TsTxtRenameFirst.BackColor = gcXmlConfig.pBackColorDisabled
        TsTxtRenameLength.BackColor = gcXmlConfig.pBackColorDisabled
        TsTxtRenameStart.BackColor = gcXmlConfig.pBackColorDisabled
        TsTxtRenameStep.BackColor = gcXmlConfig.pBackColorDisabled
        With gcMessage
            .pErrorLevel = ClsMessage.eErrorLevel.MessageText
            .pErrorMessage = String.Format("連番入力をロックしました.")
            .pErrorDetail = ""
            .pErrorException = ""
            .Output()
        End With
    End Sub

    ''' <summary>
    ''' This button is only clickable while the attribute box is unlocked.
    ''' ToolStripAttributes_Disable turns it on and ToolStripAttributes_Enable turns it off.
    ''' </summary>
    Private Sub TsBtnAttrClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsBtnAttrClear.Click
        AttrStringClear()
    End Sub

    Private Sub TsBtnAttrCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsBtnAttrCopy.Click
        AttrStringCopy()
    End Sub

    ''' <summary>
    ''' Paste is the reverse of Clear: it is enabled only while the attribute box is locked.
    ''' </summary>
    Private Sub TsBtnAttrPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsBtnAttrPaste.Click
        AttrStringPaste()
    End Sub

    ''' <summary>
    ''' Validation comes before locking. The box is locked only when the text is non-blank and
    ''' matches the mask. On either failure it stays editable and a NoActionLv message is shown.
    ''' </summary>
    Private Sub TsBtnAttrCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsBtnAttrCheck.Click
        With TsTxtAttrString
            ' Trim makes a box holding only spaces count as empty.
            If .Text.Trim = "" Then
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                    .pErrorMessage = String.Format("属性が入力されていません.")
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With
                Return
            End If

            ' The pattern requires exactly five characters. Each position must be its letter, in
            ' the order D, R, H, S, A, or a hyphen. For example, "D--S-" and "-----" pass, while
            ' "DRH" (too short) and "RD---" (wrong order) fail. The regex tests the untrimmed
            ' text, so a leading or trailing space also fails.
            If (System.Text.RegularExpressions.Regex.IsMatch(.Text, "^[D-][R-][H-][S-][A-]$")) Then
            Else
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                    .pErrorMessage = String.Format("属性が間違っています.")
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With
                Exit Sub
            End If

            ' The lock routine outputs its own "locked" message first, so the success message
            ' below appears after it.
            ToolStripAttributes_Enable()

            With gcMessage
                .pErrorLevel = ClsMessage.eErrorLevel.SuccessLv
                .pErrorMessage1st = String.Format("入力された属性は有効です.")
                .pErrorMessage2nd = ""
                .pErrorDetail = ""
                .pErrorException = ""
                .Output()
            End With
        End With
    End Sub

    ''' <summary>
    ''' Protect is visible only in the locked state. Clicking it reopens the attribute box for
    ''' editing.
    ''' </summary>
    Private Sub TsBtnAttrProtect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsBtnAttrProtect.Click
        ToolStripAttributes_Disable()
    End Sub

    ''' <summary>
    ''' Despite the name, this unlocks the attribute box. The text becomes editable with the enabled
    ''' colour, Clear is enabled, Paste is disabled, and Check replaces Protect.
    ''' </summary>
    Private Sub ToolStripAttributes_Disable()
        TsBtnAttrPaste.Enabled = False
        TsBtnAttrCheck.Visible = True
        TsBtnAttrProtect.Visible = False
        TsBtnAttrClear.Enabled = True
        TsTxtAttrString.Enabled = True
        TsTxtAttrString.BackColor = gcXmlConfig.pBackColorEnabled
        With gcMessage
            .pErrorLevel = ClsMessage.eErrorLevel.TextLv
            .pErrorMessage = String.Format("属性入力のロックを解除しました.")
            .pErrorDetail = ""
            .pErrorException = ""
            .Output()
            ' After the unlock message has been output, the status strip is cleared.
            .StatusStripClear()
        End With
    End Sub

    ''' <summary>
    ''' Locks the attribute box after a successful Check. Editing and Clear are turned off, Paste is
    ''' turned on, and Protect replaces Check.
    ''' </summary>
    Private Sub ToolStripAttributes_Enable()
        TsBtnAttrPaste.Enabled = True
        TsBtnAttrCheck.Visible = False
        TsBtnAttrProtect.Visible = True
        TsBtnAttrClear.Enabled = False
        TsTxtAttrString.Enabled = False
        TsTxtAttrString.BackColor = gcXmlConfig.pBackColorDisabled
        With gcMessage
            .pErrorLevel = ClsMessage.eErrorLevel.MessageText
            .pErrorMessage = String.Format("属性入力をロックしました.")
            .pErrorDetail = ""
            .pErrorException = ""
            .Output()
        End With
    End Sub

    ''' <summary>
    ''' A single handler serves all ten command buttons. The button that raised the event decides
    ''' which command slot in gcXmlConfig.m_cCommand is prepared and run.
    ''' </summary>
    Private Sub TsBtnCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsBtnCommand01.Click, TsBtnCommand02.Click, TsBtnCommand03.Click, TsBtnCommand04.Click, TsBtnCommand05.Click, _
            TsBtnCommand06.Click, TsBtnCommand07.Click, TsBtnCommand08.Click, TsBtnCommand09.Click, TsBtnCommand10.Click
        Dim tsBtnCommand    As ToolStripButton = sender
        Dim nCommandIndex   As Integer
        ' The mapping is by control name, so TsBtnCommand07 maps to index 6. If a button is
        ' renamed without updating this list, that button falls into Case Else.
        Select Case tsBtnCommand.Name
            Case "TsBtnCommand01" : nCommandIndex = 0
            Case "TsBtnCommand02" : nCommandIndex = 1
            Case "TsBtnCommand03" : nCommandIndex = 2
            Case "TsBtnCommand04" : nCommandIndex = 3
            Case "TsBtnCommand05" : nCommandIndex = 4
            Case "TsBtnCommand06" : nCommandIndex = 5
            Case "TsBtnCommand07" : nCommandIndex = 6
            Case "TsBtnCommand08" : nCommandIndex = 7
            Case "TsBtnCommand09" : nCommandIndex = 8
            Case "TsBtnCommand10" : nCommandIndex = 9
            ' This branch is reached only when a handled button's name is missing from the cases
            ' above. It reports the offending name and returns before anything touches the grid or
            ' the command.
            Case Else
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.MinorLv
                    .pErrorMessage = String.Format("プログラム内部で致命的なエラーが発生しました.")
                    .pErrorDetail = String.Format("定義されているオブジェクト名({0})は有効な名前ではありません.", tsBtnCommand.Name)
                    .pErrorException = ""
                    .Output()
                End With
                Return
        End Select

        With DgvFile
            ' An empty grid is reported before checking for a selection, so the user gets the more
            ' specific message.
            If .RowCount = 0 Then
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                    .pErrorMessage = String.Format("一覧に何も表示されていません.")
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With
                Exit Sub
            End If
            If .SelectedRows.Count = 0 Then
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                    .pErrorMessage = String.Format("一覧が選択されていません.")
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With
                Exit Sub
            End If

            ' The counter numbers only the selected rows, starting at 1. For example, if rows 0, 2
            ' and 5 are selected, they receive 1, 2 and 3.
            Dim nCounter    As Integer = 1
            Dim nRowIndex   As Integer
            Dim sFullname   As String
            Dim sFilename   As String
            ' The loop walks every row in display order and skips unselected ones. The counter
            ' therefore follows grid order, not the order in which rows were clicked.
            For nRowIndex = 0 To DgvFile.Rows.Count - 1
                If Not .Rows(nRowIndex).Selected Then
                    Continue For
                End If
                ' The grid must contain columns named FULL_NAME and FILE_NAME. Both values are
                ' read as strings for the argument substitution.
                sFullname = .Rows(nRowIndex).Cells("FULL_NAME").Value
                sFilename = .Rows(nRowIndex).Cells("FILE_NAME").Value
                ' Arguments for every selected row are folded in before Execute. The echo line
                ' below reads pCommandArgumentChanged only after the whole selection has been
                ' applied.
                gcXmlConfig.m_cCommand.ChCommandArgument(nCommandIndex, sFullname, sFilename, nCounter)
                nCounter += 1
            Next nRowIndex
        End With

        ' The command is echoed like a prompt line: ">" followed by the name and the substituted
        ' arguments. The two are joined with nothing in between, so any separating space must come
        ' from the argument text.
        With gcMessage
            .pErrorLevel = ClsMessage.eErrorLevel.TextLv
            .pErrorMessage = String.Format(">{0}{1}", _
                                           gcXmlConfig.m_cCommand.pCommandName(nCommandIndex), _
                                           gcXmlConfig.m_cCommand.pCommandArgumentChanged(nCommandIndex))
            .pErrorDetail = ""
            .pErrorException = ""
            .Output()
        End With

        ' On failure, the command object's own level, message, detail and exception are copied
        ' into gcMessage unchanged. The handler then exits, so no output text and no closing ">"
        ' are printed.
        If gcXmlConfig.m_cCommand.Execute(nCommandIndex) = False Then
            With gcMessage
                .pErrorLevel = gcXmlConfig.m_cCommand.pErrorLevel
                .pErrorMessage = gcXmlConfig.m_cCommand.pErrorMessage
                .pErrorDetail = gcXmlConfig.m_cCommand.pErrorDetail
                .pErrorException = gcXmlConfig.m_cCommand.pErrorException
                .Output()
            End With
            Exit Sub
        End If

        ' Captured standard output is shown only when it is non-empty, and it is always shown
        ' before standard error.
        If gcXmlConfig.m_cCommand.pExecuteStdout <> "" Then
            With gcMessage
                .pErrorLevel = ClsMessage.eErrorLevel.TextLv
                .pErrorMessage = gcXmlConfig.m_cCommand.pExecuteStdout
                .pErrorDetail = ""
                .pErrorException = ""
                .Output()
            End With
        End If

        ' Standard error is reported at the same TextLv level as standard output, so the two look
        ' alike in the log.
        If gcXmlConfig.m_cCommand.pExecuteStderr <> "" Then
            With gcMessage
                .pErrorLevel = ClsMessage.eErrorLevel.TextLv
                .pErrorMessage = gcXmlConfig.m_cCommand.pExecuteStderr
                .pErrorDetail = ""
                .pErrorException = ""
                .Output()
            End With
        End If

        ' A lone ">" marks the end of the command's output. The status strip is then cleared.
        With gcMessage
            .pErrorLevel = ClsMessage.eErrorLevel.TextLv
            .pErrorMessage = String.Format(">")
            .pErrorDetail = ""
            .pErrorException = ""
            .Output()
            .StatusStripClear()
        End With
    End Sub

    ''' <summary>
    ''' Test helper that outputs a fixed sample message at the level named in the combo box. Empty
    ''' text does nothing, and a name not listed below is sent at ErrorLv.
    ''' </summary>
    Private Sub TsBtnMessageTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsBtnMessageTest.Click
        If TsCboMessageTest.Text = "" Then
            Exit Sub
        End If
        ' The primary line includes the chosen level name, so each test message in the log can be
        ' told apart.
        Dim sPrimaryMessage As String = String.Format("エラーメッセージテスト({0})", TsCboMessageTest.Text)
        Dim sSecondaryMessage As String = "これはテストメッセージです.(ErrorDetail)"
        Dim sExceptionMessage As String = "これはテストメッセージです.(ErrorException)"
        ' Each case matches an eErrorLevel member name written out as text. A level added to the
        ' enum needs its own case here, or it falls through to the ErrorLv branch.
        Select Case TsCboMessageTest.Text
            Case "NothingLv"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.NothingLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "LogLv"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.LogLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "TextLv"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.TextLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "FileLv"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.FileLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "ErrorLv"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.ErrorLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "NoActionLv"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "WarningLv"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.WarningLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "SeriousLv"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.SeriousLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "MinorLv"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.MinorLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "CriticalLv"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.CriticalLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "SuccessLv"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.SuccessLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "InformationLv"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.InformationLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "MessageOnly"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.MessageOnly
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            Case "MessageText"
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.MessageText
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
            ' Any unrecognised text still produces output, at ErrorLv, using the same three test
            ' strings.
            Case Else
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.ErrorLv
                    .pErrorMessage = sPrimaryMessage
                    .pErrorDetail = sSecondaryMessage
                    .pErrorException = sExceptionMessage
                    .Output()
                End With
        End Select
    End Sub


#End Region

End Class
