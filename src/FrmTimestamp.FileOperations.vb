Imports System.Text.RegularExpressions
Partial Public Class FrmTimestamp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One table serves the form's life. Its DataTable is bound once as DgvFile's DataSource and
    ''' GetFiles refills it, so the grid's columns exist even when a listing fails.
    ''' </summary>
    Private m_cFileTable As New ClsComFileTable

#Region "一覧表示"

    ''' <summary>
    ''' Lists a folder, or the folder of a file, in DgvFile. A failure is reported and gives False.
    ''' </summary>
    Private Function SetData(ByVal sFolderName As String) As Boolean
        If DgvFile.DataSource Is Nothing Then
            m_cFileTable.pCurrentFolderImage = PicCurrentFolder.Image
            m_cFileTable.pParentFolderImage = PicParentFolder.Image
            m_cFileTable.pFolderImage = PicFolder.Image
            m_cFileTable.pFileImage = PicAllFiles.Image

            With DgvFile
                .AllowUserToAddRows = False
                .DataSource = m_cFileTable.pdtFileInfo
                .Columns("SORT_NAME").Visible = False
                .Columns("ATTRIBUTES").Visible = False
                .Columns("NO").Visible = MnuViewItemNo.Checked
                .Columns("ATTR_STRING").Visible = MnuViewItemAttrString.Checked
                .Columns("FILE_NAME").Visible = MnuViewItemFileName.Checked
                .Columns("EXTENSION").Visible = MnuViewItemExtension.Checked
                .Columns("FULL_NAME").Visible = MnuViewItemFullName.Checked
                .Columns("SIZE_B").Visible = MnuViewItemSizeB.Checked
                .Columns("SIZE_KB").Visible = MnuViewItemSizeKB.Checked
                .Columns("CREATION_TIME").Visible = MnuViewItemCreationTime.Checked
                .Columns("LASTWRITE_TIME").Visible = MnuViewItemLastwriteTime.Checked
                .Columns("LASTACCESS_TIME").Visible = MnuViewItemLastaccessTime.Checked

                ' Only the columns that DgvFile_CellValidating applies to the file stay editable.
                For Each lcColumnName As String In New String() {"FILE_IMAGE", "NO", "EXTENSION", "SORT_NAME", "FULL_NAME", "SIZE_B", "SIZE_KB", "ATTRIBUTES"}
                    .Columns(lcColumnName).ReadOnly = True
                Next
            End With
        End If

        If m_cFileTable.GetFiles(sFolderName, ChEnumUseIconApi()) = False Then
            OutputErrorMessage(m_cFileTable)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' True lists sFolderName and False lists its parent; a root has none and stays. After a
    ''' listing the folder box shows the full path listed and holds it once in its list. A path
    ''' that cannot be listed is reported, and the list and the box stay as they were.
    ''' </summary>
    Private Sub FolderRefresh(ByVal bRefreshRequest As Boolean, ByVal sFolderName As String)
        Dim lcParent As IO.DirectoryInfo = Nothing
        Dim lcFolderName As String

        If bRefreshRequest = False Then
            ' A path that is not valid has no parent either, and SetData reports it below.
            Try
                lcParent = IO.Directory.GetParent(sFolderName)
            Catch ex As Exception
            End Try
            If lcParent IsNot Nothing Then
                sFolderName = lcParent.FullName
            End If
        End If

        If SetData(sFolderName) = False Then
            Return
        End If

        ' The table holds the folder as it was asked for, such as "x\.." from the ".." row.
        lcFolderName = IO.Path.GetFullPath(m_cFileTable.pFullName)
        If TsCboFolder.Items.Contains(lcFolderName) = False Then
            TsCboFolder.Items.Add(lcFolderName)
        End If
        TsCboFolder.Text = lcFolderName
    End Sub

#End Region

#Region "選択行の操作"

    ''' <summary>
    ''' The selected rows of DgvFile in grid order. An empty list, no selection and, when bChange is
    ''' True, the "." and ".." rows are refused with a message and give Nothing.
    ''' </summary>
    Private Function DgvFileSelectedRows(ByVal bChange As Boolean) As List(Of DataGridViewRow)
        Dim lcRows As New List(Of DataGridViewRow)
        Dim lcFilename As String

        If DgvFile.RowCount = 0 Then
            OutputMessage(ClsMessage.eErrorLevel.NoActionLv, "一覧に何も表示されていません.")
            Return Nothing
        End If
        If DgvFile.SelectedRows.Count = 0 Then
            OutputMessage(ClsMessage.eErrorLevel.NoActionLv, "一覧が選択されていません.")
            Return Nothing
        End If

        For Each lcRow As DataGridViewRow In DgvFile.Rows
            If lcRow.Selected = False Then
                Continue For
            End If
            lcFilename = lcRow.Cells("FILE_NAME").Value
            If bChange AndAlso (lcFilename = "." OrElse lcFilename = "..") Then
                OutputMessage(ClsMessage.eErrorLevel.NoActionLv, "この行は変更できません.", String.Format("({0})", lcFilename))
                Return Nothing
            End If
            lcRows.Add(lcRow)
        Next
        Return lcRows
    End Function

    ''' <summary>
    ''' Looks up the item of each row in turn and hands it to fAction, which changes it and shows
    ''' the new values in the row. The progress bar follows the loop. The first failure is reported
    ''' and ends the run with False.
    ''' </summary>
    Private Function SelectedRowsExec(ByVal cRows As List(Of DataGridViewRow), ByVal fAction As Func(Of ClsComFileInfo, DataGridViewRow, Boolean)) As Boolean
        Dim lcClsFile As ClsComFileInfo

        gcMessage.ProgressBarStart(0, cRows.Count)
        For lcIndex As Integer = 0 To cRows.Count - 1
            lcClsFile = New ClsComFileInfo
            If lcClsFile.GetFileInfo(cRows(lcIndex).Cells("FULL_NAME").Value, ChEnumUseIconApi()) = False OrElse _
               fAction(lcClsFile, cRows(lcIndex)) = False Then
                gcMessage.ProgressBarEnd()
                OutputErrorMessage(lcClsFile)
                Return False
            End If
            gcMessage.ProgressBarSetValue(lcIndex + 1)
        Next
        gcMessage.ProgressBarEnd()
        Return True
    End Function

    ''' <summary>
    ''' Copies the first selected row's three times into the time boxes, unlocking them first.
    ''' </summary>
    Private Sub TimestampCopy()
        Dim lcRows As List(Of DataGridViewRow) = DgvFileSelectedRows(False)

        If lcRows Is Nothing Then
            Return
        End If
        If TsBtnTimePaste.Enabled = True Then
            ToolStripTimestampExecute_Disable()
        End If
        TsTxtCreationTime.Text = CDate(lcRows(0).Cells("CREATION_TIME").Value).ToString("yyyy/MM/dd HH:mm:ss")
        TsTxtLastwriteTime.Text = CDate(lcRows(0).Cells("LASTWRITE_TIME").Value).ToString("yyyy/MM/dd HH:mm:ss")
        TsTxtLastaccessTime.Text = CDate(lcRows(0).Cells("LASTACCESS_TIME").Value).ToString("yyyy/MM/dd HH:mm:ss")
        OutputMessage(ClsMessage.eErrorLevel.MessageText, "日時をコピーしました.", String.Format("({0})", lcRows(0).Cells("FILE_NAME").Value))
    End Sub

    Private Sub TimestampClear()
        TsTxtCreationTime.Text = gcXmlConfig.eDefaultCreationTime
        TsTxtLastwriteTime.Text = gcXmlConfig.eDefaultLastwriteTime
        TsTxtLastaccessTime.Text = gcXmlConfig.eDefaultLastaccessTime
        OutputMessage(ClsMessage.eErrorLevel.MessageText, "日時をクリアしました.")
    End Sub

    ''' <summary>
    ''' False writes the checked times of the boxes to the targets of pTimestampPasteTarget. True
    ''' sets each item's creation and access times to its own last-write time.
    ''' </summary>
    Private Sub TimestampPaste(ByVal bLastwriteTime As Boolean)
        Dim lcRows As List(Of DataGridViewRow) = DgvFileSelectedRows(True)
        Dim lcTarget As ClsXmlConfig.eTimestampPasteTarget = gcXmlConfig.pTimestampPasteTarget
        Dim lcCreationTime As Date = ClsComMath.DateTryParse(TsTxtCreationTime.Text)
        Dim lcLastwriteTime As Date = ClsComMath.DateTryParse(TsTxtLastwriteTime.Text)
        Dim lcLastaccessTime As Date = ClsComMath.DateTryParse(TsTxtLastaccessTime.Text)

        If lcRows Is Nothing Then
            Return
        End If
        If bLastwriteTime = True Then
            lcTarget = ClsXmlConfig.eTimestampPasteTarget.CreationTime Or ClsXmlConfig.eTimestampPasteTarget.LastaccessTime
        End If

        If SelectedRowsExec(lcRows, Function(cFile As ClsComFileInfo, cRow As DataGridViewRow)
                                        If bLastwriteTime = True Then
                                            lcCreationTime = cFile.pLastWriteTime
                                            lcLastaccessTime = cFile.pLastWriteTime
                                        End If
                                        If (lcTarget And ClsXmlConfig.eTimestampPasteTarget.CreationTime) <> 0 AndAlso cFile.SetCreationTime(lcCreationTime) = False Then Return False
                                        If (lcTarget And ClsXmlConfig.eTimestampPasteTarget.LastwriteTime) <> 0 AndAlso cFile.SetLastWriteTime(lcLastwriteTime) = False Then Return False
                                        If (lcTarget And ClsXmlConfig.eTimestampPasteTarget.LastaccessTime) <> 0 AndAlso cFile.SetLastAccessTime(lcLastaccessTime) = False Then Return False
                                        cRow.Cells("CREATION_TIME").Value = cFile.pCreationTime
                                        cRow.Cells("LASTWRITE_TIME").Value = cFile.pLastWriteTime
                                        cRow.Cells("LASTACCESS_TIME").Value = cFile.pLastAccessTime
                                        Return True
                                    End Function) = False Then
            Return
        End If
        OutputMessage(ClsMessage.eErrorLevel.MessageText, "日時を変更しました.", String.Format("({0}件)", lcRows.Count))
    End Sub

    Private Sub RenameClear()
        TsTxtRenameFirst.Text = gcXmlConfig.eDefaultRenameFirst
        TsTxtRenameLength.Text = gcXmlConfig.eDefaultRenameLength
        TsTxtRenameStart.Text = gcXmlConfig.eDefaultRenameStart
        TsTxtRenameStep.Text = gcXmlConfig.eDefaultRenameStep
        OutputMessage(ClsMessage.eErrorLevel.MessageText, "連番をクリアしました.")
    End Sub

    ''' <summary>
    ''' Renames the selected items in grid order to the first name, the number with leading zeros
    ''' to the digit count, and the item's own extension. FILE, 3, 1, 2 on a.jpg and b.txt gives
    ''' FILE001.jpg and FILE003.txt.
    ''' </summary>
    Private Sub FileRenameExec()
        Dim lcRows As List(Of DataGridViewRow) = DgvFileSelectedRows(True)
        Dim lcNumber As Integer
        Dim lcFormat As String

        If lcRows Is Nothing Then
            Return
        End If
        lcNumber = CInt(TsTxtRenameStart.Text)
        lcFormat = New String("0"c, CInt(TsTxtRenameLength.Text))

        If SelectedRowsExec(lcRows, Function(cFile As ClsComFileInfo, cRow As DataGridViewRow)
                                        If cFile.SetFileName(cFile.pDirectoryName, TsTxtRenameFirst.Text & lcNumber.ToString(lcFormat) & cFile.pExtension) = False Then
                                            Return False
                                        End If
                                        lcNumber += CInt(TsTxtRenameStep.Text)
                                        cRow.Cells("FILE_NAME").Value = cFile.pFileName
                                        cRow.Cells("EXTENSION").Value = cFile.pExtension
                                        cRow.Cells("FULL_NAME").Value = Regex.Replace(cFile.pFullName, "\\$", "")
                                        Return True
                                    End Function) = False Then
            Return
        End If
        OutputMessage(ClsMessage.eErrorLevel.MessageText, "連番で名前を変更しました.", String.Format("({0}件)", lcRows.Count))
    End Sub

    ''' <summary>
    ''' Copies the first selected row's attribute string into the attribute box, unlocking it first.
    ''' </summary>
    Private Sub AttrStringCopy()
        Dim lcRows As List(Of DataGridViewRow) = DgvFileSelectedRows(False)

        If lcRows Is Nothing Then
            Return
        End If
        If TsBtnAttrPaste.Enabled = True Then
            ToolStripAttributes_Disable()
        End If
        TsTxtAttrString.Text = lcRows(0).Cells("ATTR_STRING").Value
        OutputMessage(ClsMessage.eErrorLevel.MessageText, "属性をコピーしました.", String.Format("({0})", lcRows(0).Cells("FILE_NAME").Value))
    End Sub

    Private Sub AttrStringClear()
        TsTxtAttrString.Text = gcXmlConfig.eDefaultAttrString
        OutputMessage(ClsMessage.eErrorLevel.MessageText, "属性をクリアしました.")
    End Sub

    Private Sub AttrStringPaste()
        Dim lcRows As List(Of DataGridViewRow) = DgvFileSelectedRows(True)

        If lcRows Is Nothing Then
            Return
        End If

        If SelectedRowsExec(lcRows, Function(cFile As ClsComFileInfo, cRow As DataGridViewRow)
                                        If cFile.SetAttributesString(TsTxtAttrString.Text) = False Then
                                            Return False
                                        End If
                                        cRow.Cells("ATTR_STRING").Value = cFile.pAttributesString
                                        cRow.Cells("ATTRIBUTES").Value = cFile.pAttributes
                                        Return True
                                    End Function) = False Then
            Return
        End If
        OutputMessage(ClsMessage.eErrorLevel.MessageText, "属性を変更しました.", String.Format("[{0}]({1}件)", TsTxtAttrString.Text, lcRows.Count))
    End Sub

    ''' <summary>
    ''' Deletes the selected items, first asking when the option is checked, then lists the folder
    ''' again.
    ''' </summary>
    Private Sub FileDeleteExec()
        Dim lcRows As List(Of DataGridViewRow) = DgvFileSelectedRows(True)
        Dim lcResult As Boolean

        If lcRows Is Nothing Then
            Return
        End If
        If MnuToolItemConfigDeleteMessage.Checked = True AndAlso _
           OutputMessage(ClsMessage.eErrorLevel.QuestionLv, String.Format("{0}件の項目を削除しますか?", lcRows.Count)) <> Windows.Forms.DialogResult.Yes Then
            Return
        End If

        lcResult = SelectedRowsExec(lcRows, Function(cFile As ClsComFileInfo, cRow As DataGridViewRow) cFile.FileDelete())
        SetData(m_cFileTable.pFullName)
        If lcResult = True Then
            OutputMessage(ClsMessage.eErrorLevel.MessageText, "削除しました.", String.Format("({0}件)", lcRows.Count))
        End If
    End Sub

#End Region

#Region "メッセージ出力"

    Private Function OutputMessage(ByVal eLevel As ClsMessage.eErrorLevel, ByVal sMessage1st As String, Optional ByVal sMessage2nd As String = "") As System.Windows.Forms.DialogResult
        With gcMessage
            .pErrorLevel = eLevel
            .pErrorMessage1st = sMessage1st
            .pErrorMessage2nd = sMessage2nd
            .pErrorDetail = ""
            .pErrorException = ""
            Return .Output()
        End With
    End Function

    ''' <summary>
    ''' Reports the failure held in a helper's error fields.
    ''' </summary>
    Private Sub OutputErrorMessage(ByVal cCommon As ClsCommon)
        With gcMessage
            .pErrorLevel = cCommon.pErrorLevel
            .pErrorMessage = cCommon.pErrorMessage
            .pErrorDetail = cCommon.pErrorDetail
            .pErrorException = cCommon.pErrorException
            .Output()
        End With
    End Sub

#End Region

End Class
