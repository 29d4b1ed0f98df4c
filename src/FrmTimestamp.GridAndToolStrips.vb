Imports System.ComponentModel
Imports System.Text.RegularExpressions
Partial Public Class FrmTimestamp
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニュー開く
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFile_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CtxtMnuDgvFile.Opening
        ' Sets each context menu item to match the grid state whenever the menu opens. Time paste,
        ' rename and attribute paste follow their toolbar buttons. The shown code enables the time
        ' paste and rename buttons only after their inputs pass a check.
        Dim lcDgv As DataGridView

        '------------------------------------------------------------
        '　行選択に関係なく処理可能なメニュー項目の設定
        '------------------------------------------------------------
        '作成順のソート
        CtxtMnuDgvFileItemSortAscending.Enabled = True

        '時刻貼付
        CtxtMnuDgvFileItemTimePaste.Enabled = TsBtnTimePaste.Enabled

        'ファイル連番更新
        CtxtMnuDgvFileItemRenameExec.Enabled = TsBtnRenameExec.Enabled

        '属性貼付
        CtxtMnuDgvFileItemAttrPaste.Enabled = TsBtnAttrPaste.Enabled

        lcDgv = DgvFile

        With lcDgv

            ' An empty list and a list with no selected row disable the same set of row items.
            If .RowCount = 0 Then

                '------------------------------------------------------------
                '　データ表示行数が０の場合、行選択が必要なメニュー項目は
                '　無効にする
                '------------------------------------------------------------
                CtxtMnuDgvFileItemTimeCopy.Enabled = False
                CtxtMnuDgvFileItemAttrCopy.Enabled = False
                CtxtMnuDgvFileItemFile.Enabled = False
                CtxtMnuDgvFileItemCreationTime.Enabled = False
                CtxtMnuDgvFileItemLastwriteTime.Enabled = False
                CtxtMnuDgvFileItemLastaccessTime.Enabled = False
                CtxtMnuDgvFileItemLastwriteTimePaste.Enabled = False
                CtxtMnuDgvFileItemDelete.Enabled = False

            ' SelectedRows counts only whole selected rows, so a selection of single cells also
            ' lands here.
            ElseIf .SelectedRows.Count = 0 Then

                '------------------------------------------------------------
                '　行未選択の場合、行選択が必要なメニュー項目は無効にする
                '------------------------------------------------------------
                CtxtMnuDgvFileItemTimeCopy.Enabled = False
                CtxtMnuDgvFileItemAttrCopy.Enabled = False
                CtxtMnuDgvFileItemFile.Enabled = False
                CtxtMnuDgvFileItemCreationTime.Enabled = False
                CtxtMnuDgvFileItemLastwriteTime.Enabled = False
                CtxtMnuDgvFileItemLastaccessTime.Enabled = False
                CtxtMnuDgvFileItemLastwriteTimePaste.Enabled = False
                CtxtMnuDgvFileItemDelete.Enabled = False

            ' The four edit items also follow the check state of the matching View menu item.
            ElseIf .SelectedRows.Count = 1 Then

                '------------------------------------------------------------
                '　単一行選択の場合、メニュー項目を選択可能にする
                '　　時刻コピー、属性コピー
                '　　ファイル編集、作成日時編集、更新日時編集、アクセス日時編集
                '　　　が設定項目が有効の場合に有効にする
                '------------------------------------------------------------
                CtxtMnuDgvFileItemTimeCopy.Enabled = True
                CtxtMnuDgvFileItemAttrCopy.Enabled = True
                CtxtMnuDgvFileItemFile.Enabled = MnuViewItemFileName.Checked
                CtxtMnuDgvFileItemCreationTime.Enabled = MnuViewItemCreationTime.Checked
                CtxtMnuDgvFileItemLastwriteTime.Enabled = MnuViewItemLastwriteTime.Checked
                CtxtMnuDgvFileItemLastaccessTime.Enabled = MnuViewItemLastaccessTime.Checked
                CtxtMnuDgvFileItemLastwriteTimePaste.Enabled = True
                CtxtMnuDgvFileItemDelete.Enabled = True

            Else

                '------------------------------------------------------------
                '　複数行選択の場合、「ファイル編集、作成日時編集、更新日時
                '　　編集、アクセス日時編集」は無効にする. それ以外のメニュー項
                '　　目は有効
                '------------------------------------------------------------
                'ファイル名
                CtxtMnuDgvFileItemFile.Enabled = False

                'データ入力
                CtxtMnuDgvFileItemCreationTime.Enabled = False
                CtxtMnuDgvFileItemLastwriteTime.Enabled = False
                CtxtMnuDgvFileItemLastaccessTime.Enabled = False

                CtxtMnuDgvFileItemTimeCopy.Enabled = True
                CtxtMnuDgvFileItemAttrCopy.Enabled = True
                CtxtMnuDgvFileItemLastwriteTimePaste.Enabled = True
                CtxtMnuDgvFileItemDelete.Enabled = True

            End If

        End With
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニュー作成順のソートメニュークリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFileItemSortAscending_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuDgvFileItemSortAscending.Click

        With DgvFile

            ' Sorts by the SORT_NAME column, not by the displayed FILE_NAME column.
            .Sort(.Columns("SORT_NAME"), ListSortDirection.Ascending)

        End With
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニュー時刻コピーメニュークリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFileItemTimeCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuDgvFileItemTimeCopy.Click
        TimestampCopy()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニュー属性コピーメニュークリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFileItemAttrCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuDgvFileItemAttrCopy.Click
        AttrStringCopy()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニューファイル編集メニュークリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：セル編集を開始する
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFileItemFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuDgvFileItemFile.Click
        ' Starts editing the file name of the current row. Rows(0) is read only to find the column
        ' index, which needs at least one row. The Opening handler disables this item when the
        ' list is empty.
        Dim lcDgv As DataGridView
        Dim lcCurrentColumn As Integer
        Dim lcCurrentRow As Integer

        lcDgv = DgvFile

        With lcDgv
            lcCurrentRow = .CurrentCellAddress.Y
            lcCurrentColumn = .Rows(0).Cells("FILE_NAME").ColumnIndex

            ' The selection is cleared so that only the cell being edited stays highlighted.
            ' Setting CurrentCell raises CurrentCellChanged, whose scroll adjustment the last step
            ' then replaces by showing the edited column first.
            .ClearSelection()
            .CurrentCell = .Item(lcCurrentColumn, lcCurrentRow)
            ' False puts the caret in the cell without selecting its whole text.
            .BeginEdit(False)
            .FirstDisplayedScrollingColumnIndex = lcCurrentColumn
        End With
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニュー作成日時編集メニュークリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：セル編集を開始する
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFileItemCreationTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuDgvFileItemCreationTime.Click
        ' Same steps as the file name edit, for the CREATION_TIME column.
        Dim lcDgv As DataGridView
        Dim lcCurrentColumn As Integer
        Dim lcCurrentRow As Integer

        lcDgv = DgvFile

        With lcDgv
            lcCurrentRow = .CurrentCellAddress.Y
            lcCurrentColumn = .Rows(0).Cells("CREATION_TIME").ColumnIndex

            .ClearSelection()
            .CurrentCell = .Item(lcCurrentColumn, lcCurrentRow)
            .BeginEdit(False)
            .FirstDisplayedScrollingColumnIndex = lcCurrentColumn
        End With
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニュー更新日時編集メニュークリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：セル編集を開始する
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFileItemLastwriteTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuDgvFileItemLastwriteTime.Click
        ' Same steps as the file name edit, for the LASTWRITE_TIME column.
        Dim lcDgv As DataGridView
        Dim lcCurrentColumn As Integer
        Dim lcCurrentRow As Integer

        lcDgv = DgvFile

        With lcDgv
            lcCurrentRow = .CurrentCellAddress.Y
            lcCurrentColumn = .Rows(0).Cells("LASTWRITE_TIME").ColumnIndex

            .ClearSelection()
            .CurrentCell = .Item(lcCurrentColumn, lcCurrentRow)
            .BeginEdit(False)
            .FirstDisplayedScrollingColumnIndex = lcCurrentColumn
        End With
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニューアクセス日時編集メニュークリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：セル編集を開始する
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFileItemLastaccessTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuDgvFileItemLastaccessTime.Click
        ' Same steps as the file name edit, for the LASTACCESS_TIME column.
        Dim lcDgv As DataGridView
        Dim lcCurrentColumn As Integer
        Dim lcCurrentRow As Integer

        lcDgv = DgvFile

        With lcDgv
            lcCurrentRow = .CurrentCellAddress.Y
            lcCurrentColumn = .Rows(0).Cells("LASTACCESS_TIME").ColumnIndex

            .ClearSelection()
            .CurrentCell = .Item(lcCurrentColumn, lcCurrentRow)
            .BeginEdit(False)
            .FirstDisplayedScrollingColumnIndex = lcCurrentColumn
        End With
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニュー更新日貼付メニュークリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFileItemLastwriteTimePaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuDgvFileItemLastwriteTimePaste.Click
        ' Passes True, where the toolbar paste button and the other paste item pass False.
        TimestampPaste(True)
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニュー選択行への貼付メニュークリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFileItemTimePaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuDgvFileItemTimePaste.Click
        TimestampPaste(False)
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニューファイル連番更新メニュークリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFileItemRenameExec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuDgvFileItemRenameExec.Click
        FileRenameExec()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニュー属性貼付メニュークリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFileItemAttrPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuDgvFileItemAttrPaste.Click
        AttrStringPaste()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileコンテキストメニュー削除メニュークリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub CtxtMnuDgvFileItemDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtxtMnuDgvFileItemDelete.Click
        FileDeleteExec()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileセル移動後イベント
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub DgvFile_CurrentCellChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    ) Handles DgvFile.CurrentCellChanged

        ' Keeps the current cell in view after it moves. When the current column is left of the
        ' first displayed column, the loop below does not run and nothing is scrolled here.
        Dim lcDgv As DataGridView
        Dim lcCellDisplayWidth As Integer
        Dim lcColumnIndexFirst As Integer
        Dim lcColumnIndex As Integer

        lcDgv = sender

        ' With no current cell the address is -1 and CurrentCell is Nothing, so the width walk
        ' below could not run.
        If lcDgv.CurrentCellAddress.X = -1 Then
            Return
        End If

        With lcDgv

            'アクティブ列
            lcColumnIndexFirst = .CurrentCell.ColumnIndex

            '表示可能幅
            lcCellDisplayWidth = .ClientSize.Width - .Rows(0).HeaderCell.Size.Width

            '表示可能列計算
            For lcColumnIndex = .CurrentCell.ColumnIndex To .FirstDisplayedScrollingColumnIndex Step -1

                If .Columns(lcColumnIndex).Visible = True Then
                    lcCellDisplayWidth = lcCellDisplayWidth - .Columns(lcColumnIndex).Width
                End If

                ' The check comes after the subtraction and before the column is recorded, so the
                ' column that overflows is never made the first displayed one. If the walk reaches
                ' the first displayed column with space to spare, the scroll position is left
                ' unchanged.
                If lcCellDisplayWidth <= 0 Then
                    .FirstDisplayedScrollingColumnIndex = lcColumnIndexFirst
                    Exit For
                End If

                ' Hidden columns take no width and are skipped, so they are never recorded as the
                ' first displayed column.
                If .Columns(lcColumnIndex).Visible = False Then
                    Continue For
                End If

                lcColumnIndexFirst = lcColumnIndex
            Next

        End With
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileセルダブルクリック後イベント
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub DgvFile_CellContentDoubleClick( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs _
    ) Handles DgvFile.CellContentDoubleClick

        ' Double clicking a folder's icon opens that folder. A drive root is opened without a
        ' lookup.
        Dim lcDgv As DataGridView
        Dim lcFilename As String
        Dim lcFolderName As String
        Dim lcFilevalid As Boolean
        Dim lcRefreshRequest As Boolean
        Dim lcClsFile As ClsComFileInfo

        lcDgv = sender

        ' Only the icon column navigates. Double clicks on other columns are left to the grid's
        ' normal editing.
        If lcDgv.Columns(e.ColumnIndex).Name <> "FILE_IMAGE" Then
            Return
        End If

        lcClsFile = New ClsComFileInfo

        lcFilename = lcDgv.Rows(e.RowIndex).Cells("FULL_NAME").Value
        lcFolderName = lcDgv.Rows(e.RowIndex).Cells("FILE_NAME").Value

        lcFilename = lcFilename.Trim()

        ' A drive root such as "C:\" skips the file lookup and goes straight to the refresh.
        If Regex.IsMatch(lcFilename, "^[A-Za-z]:\\$") = True Then
            GoTo StopRefresh
        End If

        lcFilevalid = lcClsFile.GetFileInfo( _
            lcFilename, _
            ChEnumUseIconApi() _
        )

        ' On lookup failure the error is shown and the listing stays as it is.
        If lcFilevalid = False Then
            With gcMessage
                .pErrorLevel = lcClsFile.pErrorLevel
                .pErrorMessage = lcClsFile.pErrorMessage
                .pErrorDetail = lcClsFile.pErrorDetail
                .pErrorException = lcClsFile.pErrorException
                .Output()
            End With
            Return
        End If

        '------------------------------------------------------------
        '　フォルダの場合にデータを更新
        '------------------------------------------------------------
        If lcClsFile.IsDirectory() = False Then
            Return
        End If

StopRefresh:

        '------------------------------------------------------------
        '　一覧表示データ更新
        '------------------------------------------------------------
        lcRefreshRequest = True

        FolderRefresh( _
            lcRefreshRequest, _
            lcFilename _
        )
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileセル入力検証
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub DgvFile_CellValidating( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs _
    ) Handles DgvFile.CellValidating

        ' Applies a finished cell edit to the file itself before the grid commits it. Any failure
        ' sets e.Cancel, which keeps the editor open with the typed text instead of committing a
        ' value the file does not have.
        Dim lcDgv As DataGridView
        Dim lcFilename As String
        Dim lcFullname As String
        Dim lcNewValue As Object
        Dim lcOldValue As Object
        Dim lcResult As Boolean
        Dim lcClsFile As ClsComFileInfo
        Dim lcDataPropertyName As String

        lcDgv = sender

        ' A cell left without changes ends here, so merely leaving a cell never touches the file.
        ' Mono's grid never marks the current cell dirty, so there a changed value counts too.
        If lcDgv.IsCurrentCellDirty = False AndAlso _
           Object.Equals(e.FormattedValue, lcDgv.Rows(e.RowIndex).Cells(e.ColumnIndex).FormattedValue) Then
            Return
        End If

        lcClsFile = New ClsComFileInfo

        lcFullname = lcDgv.Rows(e.RowIndex).Cells("FULL_NAME").Value
        lcFilename = lcDgv.Rows(e.RowIndex).Cells("FILE_NAME").Value

        'オブジェクトの属性情報を取得
        lcResult = lcClsFile.GetFileInfo(lcFullname, ChEnumUseIconApi())

        If lcResult = False Then
            With gcMessage
                .pErrorLevel = lcClsFile.pErrorLevel
                .pErrorMessage = lcClsFile.pErrorMessage
                .pErrorDetail = lcClsFile.pErrorDetail
                .pErrorException = lcClsFile.pErrorException
                .Output()
            End With

            e.Cancel = True
            Return
        End If

        ' These navigation rows are refused for every column.
        If lcFilename = "." OrElse _
           lcFilename = ".." Then

            With gcMessage
                .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                .pErrorMessage1st = String.Format("この行は変更できません.")
                .pErrorMessage2nd = String.Format("({0})", lcFilename)
                .pErrorDetail = ""
                .pErrorException = ""
                .Output()
            End With

            e.Cancel = True
            Return

        End If

        ' The switch uses DataPropertyName, not the column Name, so the routing depends on the
        ' binding name of each column.
        lcDataPropertyName = lcDgv.Columns(e.ColumnIndex).DataPropertyName
        ' EditedFormattedValue is the text still in the editor, while Value is the committed old
        ' value. Both are read before anything is written so the message can show old and new.
        lcNewValue = lcDgv.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue
        lcOldValue = lcDgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

        Select Case lcDataPropertyName

            Case "ATTR_STRING"

                '----------------------------------------------------------------------
                '　"ATTR_STRING"列編集完了後処理（属性文字列変更）
                '----------------------------------------------------------------------
                'オブジェクトの属性を変更
                lcResult = lcClsFile.SetAttributesString(lcNewValue)

                If lcResult = False Then
                    With gcMessage
                        .pErrorLevel = lcClsFile.pErrorLevel
                        .pErrorMessage = lcClsFile.pErrorMessage
                        .pErrorDetail = lcClsFile.pErrorDetail
                        .pErrorException = lcClsFile.pErrorException
                        .Output()
                    End With

                    e.Cancel = True
                    Return
                End If

                '正常終了時の処理

                '----------------------------------------
                'DataGridView更新
                '----------------------------------------
                lcDgv.Rows(e.RowIndex).Cells("ATTRIBUTES").Value = lcClsFile.pAttributes

                '----------------------------------------
                'メッセージ出力
                '----------------------------------------
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.MessageText
                    .pErrorMessage1st = String.Format("属性を変更しました.({0})", lcFilename)
                    .pErrorMessage2nd = String.Format("[{0}]⇒[{1}]", CStr(lcOldValue), CStr(lcNewValue))
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With

                Exit Select

            Case "FILE_NAME"

                '----------------------------------------------------------------------
                '　"FILE_NAME"列編集完了後処理（ファイル名変更）
                '----------------------------------------------------------------------
                'オブジェクトの名前を変更
                lcResult = lcClsFile.SetFileName(lcClsFile.pDirectoryName, lcNewValue)

                If lcResult = False Then
                    With gcMessage
                        .pErrorLevel = lcClsFile.pErrorLevel
                        .pErrorMessage = lcClsFile.pErrorMessage
                        .pErrorDetail = lcClsFile.pErrorDetail
                        .pErrorException = lcClsFile.pErrorException
                        .Output()
                    End With

                    e.Cancel = True
                    Return
                End If

                '正常終了時の処理

                'フルパス再取得
                lcFullname = Regex.Replace(lcClsFile.pFullName, "\\$", "")

                'ファイル名再取得
                lcFilename = lcClsFile.pFileName

                '----------------------------------------
                'DataGridView更新
                '----------------------------------------
                lcDgv.Rows(e.RowIndex).Cells("FULL_NAME").Value = lcFullname
                lcDgv.Rows(e.RowIndex).Cells("EXTENSION").Value = lcClsFile.pExtension

                '----------------------------------------
                'メッセージ出力
                '----------------------------------------
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.MessageText
                    .pErrorMessage1st = String.Format("名前を変更しました.")
                    .pErrorMessage2nd = String.Format("[{0}]⇒[{1}]", CStr(lcOldValue), CStr(lcNewValue))
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With

                Exit Select

            Case "CREATION_TIME"

                '----------------------------------------------------------------------
                '　"CREATION_TIME"列編集完了後処理（作成日時変更）
                '----------------------------------------------------------------------
                'オブジェクトの作成時刻を変更
                lcResult = lcClsFile.SetCreationTime(lcNewValue)

                If lcResult = False Then
                    With gcMessage
                        .pErrorLevel = lcClsFile.pErrorLevel
                        .pErrorMessage = lcClsFile.pErrorMessage
                        .pErrorDetail = lcClsFile.pErrorDetail
                        .pErrorException = lcClsFile.pErrorException
                        .Output()
                    End With

                    e.Cancel = True
                    Return
                End If

                '正常終了時の処理

                '----------------------------------------
                'DataGridView更新
                '----------------------------------------
                lcDgv.Rows(e.RowIndex).Cells("CREATION_TIME").Value = CDate(lcNewValue)

                '----------------------------------------
                'メッセージ出力
                '----------------------------------------
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.MessageText
                    .pErrorMessage1st = String.Format("作成日時を変更しました.({0})", lcFilename)
                    .pErrorMessage2nd = String.Format("[{0}]⇒[{1}]", CDate(lcOldValue), CDate(lcNewValue))
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With

                Exit Select

            Case "LASTWRITE_TIME"

                '----------------------------------------------------------------------
                '　"LASTWRITE_TIME"列編集完了後処理（更新日時変更）
                '----------------------------------------------------------------------
                'オブジェクトの最終更新時刻を変更
                lcResult = lcClsFile.SetLastWriteTime(lcNewValue)

                If lcResult = False Then
                    With gcMessage
                        .pErrorLevel = lcClsFile.pErrorLevel
                        .pErrorMessage = lcClsFile.pErrorMessage
                        .pErrorDetail = lcClsFile.pErrorDetail
                        .pErrorException = lcClsFile.pErrorException
                        .Output()
                    End With

                    e.Cancel = True
                    Return
                End If

                '正常終了時の処理

                '----------------------------------------
                'DataGridView更新
                '----------------------------------------
                lcDgv.Rows(e.RowIndex).Cells("LASTWRITE_TIME").Value = CDate(lcNewValue)

                '----------------------------------------
                'メッセージ出力
                '----------------------------------------
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.MessageText
                    .pErrorMessage1st = String.Format("更新日時を変更しました.({0})", lcFilename)
                    .pErrorMessage2nd = String.Format("[{0}]⇒[{1}]", CDate(lcOldValue), CDate(lcNewValue))
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With

                Exit Select

            Case "LASTACCESS_TIME"

                '----------------------------------------------------------------------
                '　"LASTACCESS_TIME"列編集完了後処理（アクセス日時変更）
                '----------------------------------------------------------------------
                'オブジェクトの最終アクセス時刻を変更
                lcResult = lcClsFile.SetLastAccessTime(lcNewValue)

                If lcResult = False Then
                    With gcMessage
                        .pErrorLevel = lcClsFile.pErrorLevel
                        .pErrorMessage = lcClsFile.pErrorMessage
                        .pErrorDetail = lcClsFile.pErrorDetail
                        .pErrorException = lcClsFile.pErrorException
                        .Output()
                    End With

                    e.Cancel = True
                    Return
                End If

                '正常終了時の処理

                '----------------------------------------
                'DataGridView更新
                '----------------------------------------
                lcDgv.Rows(e.RowIndex).Cells("LASTACCESS_TIME").Value = CDate(lcNewValue)

                '----------------------------------------
                'メッセージ出力
                '----------------------------------------
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.MessageText
                    .pErrorMessage1st = String.Format("アクセス日時を変更しました.({0})", lcFilename)
                    .pErrorMessage2nd = String.Format("[{0}]⇒[{1}]", CDate(lcOldValue), CDate(lcNewValue))
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With

                Exit Select

            ' A column with any other binding name is refused rather than left to commit an edit
            ' that never reached the file.
            Case Else

                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.MinorLv
                    .pErrorMessage = String.Format("プログラム内部で致命的なエラーが発生しました.")
                    .pErrorDetail = String.Format("定義されている列名({0}.{1})は有効な名前ではありません.", lcDgv.Name, lcDataPropertyName)
                    .pErrorException = ""
                    .Output()
                End With

                e.Cancel = True
                Return

        End Select

    End Sub

    '-------------------------------------------------------------------------------
    '　機能：DgvFileセル入力検証後イベント
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub DgvFile_CellValidated( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs _
    ) Handles DgvFile.CellValidated

    End Sub

    Private Sub ToolStripFolder_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ToolStripFolder.DragEnter
        ' Only file drops are accepted. For anything else the effect stays None and DragDrop is
        ' not raised.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub ToolStripFolder_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ToolStripFolder.DragDrop
        Dim lcCbo As ToolStripComboBox
        Dim lcData As String()
        Dim lcRefreshRequest As Boolean

        lcCbo = TsCboFolder
        ' Only the first dropped path is opened, and any further paths are ignored.
        lcData = CType(e.Data.GetData(DataFormats.FileDrop, False), String())

        lcRefreshRequest = True

        FolderRefresh( _
            lcRefreshRequest, _
            lcData(0).Trim() _
        )
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：フォルダ選択ダイアログ
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub TsBtnOpenFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsBtnOpenFolder.Click
        Dim lcRslt As DialogResult
        Dim lcCboFolder As ToolStripComboBox
        Dim lcRefreshRequest As Boolean
        Dim lcOpenDlg As ClsComFolderDialog

        lcCboFolder = TsCboFolder
        lcOpenDlg = New ClsComFolderDialog

        lcRslt = lcOpenDlg.OpenFolderDialog( _
            "フォルダを選択してください.", lcCboFolder.Text _
        )

        ' Cancelling the dialog leaves the current folder shown.
        If lcRslt <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        '------------------------------------------------------------
        '　画面上のコンボボックスやファイル一覧を再表示
        '------------------------------------------------------------
        Refresh()

        lcRefreshRequest = True

        FolderRefresh( _
            lcRefreshRequest, _
            lcOpenDlg.pFullName.Trim() _
        )
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：親フォルダボタンクリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub TsBtnGoToParentFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsBtnGoToParentFolder.Click
        Dim lcFoldername As String
        Dim lcCboFolder As ToolStripComboBox
        Dim lcRefreshRequest As Boolean

        lcCboFolder = TsCboFolder
        lcFoldername = lcCboFolder.Text

        ' Differs from the refresh button only in passing False with the same combo box text.
        lcRefreshRequest = False

        FolderRefresh( _
            lcRefreshRequest, _
            lcFoldername _
        )

    End Sub

    Private Sub TsBtnRefreshFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsBtnRefreshFolder.Click
        Dim lcFoldername As String
        Dim lcCboFolder As ToolStripComboBox
        Dim lcRefreshRequest As Boolean

        lcCboFolder = TsCboFolder
        lcFoldername = lcCboFolder.Text

        lcRefreshRequest = True

        FolderRefresh( _
            lcRefreshRequest, _
            lcFoldername _
        )
    End Sub

    Private Sub TsCboFolder_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TsCboFolder.KeyUp
        Dim lcFoldername As String
        Dim lcCboFolder As ToolStripComboBox
        Dim lcRefreshRequest As Boolean

        '------------------------------------------------------------
        '　データの更新
        '------------------------------------------------------------
        If e.KeyData = Keys.F5 Then
            lcCboFolder = TsCboFolder
            lcFoldername = lcCboFolder.Text

            lcRefreshRequest = True

            FolderRefresh( _
                lcRefreshRequest, _
                lcFoldername _
            )
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：日時クリアボタンクリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub TsBtnTimeClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TsBtnTimeClear.Click
        TimestampClear()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：日時コピーボタンクリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub TsBtnTimeCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsBtnTimeCopy.Click
        TimestampCopy()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：日時貼付ボタンクリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub TsBtnTimePaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsBtnTimePaste.Click
        TimestampPaste(False)
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：日時チェックボタンクリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub TsBtnTimeCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsBtnTimeCheck.Click
        ' Checks and normalizes the three time boxes, fills empty ones from filled ones, then
        ' locks them and enables pasting. It stops at the first bad box, and boxes already checked
        ' keep their normalized text.
        Dim lcTsTxt As ToolStripTextBox
        Dim lcDate As Date

        '------------------------------------------------------------
        '　作成日時のチェック
        '------------------------------------------------------------
        lcTsTxt = TsTxtCreationTime

        If lcTsTxt.Text.Trim() = "" Then
        Else

            lcDate = ClsComMath.DateTryParse(lcTsTxt.Text)

            ' The default Date value marks a parse failure.
            If lcDate = CDate(Nothing) Then
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                    .pErrorMessage = String.Format("作成日時が間違っています.")
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With
                Exit Sub
            End If

            ' Rewrites the box in one fixed layout. In a custom format, "/" and ":" take the
            ' current culture's separators.
            lcTsTxt.Text = lcDate.ToString("yyyy/MM/dd HH:mm:ss")

        End If

        '------------------------------------------------------------
        '　更新日時のチェック
        '------------------------------------------------------------
        lcTsTxt = TsTxtLastwriteTime

        If lcTsTxt.Text.Trim() = "" Then
        Else

            lcDate = ClsComMath.DateTryParse(lcTsTxt.Text)

            If lcDate = CDate(Nothing) Then
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                    .pErrorMessage = String.Format("更新日時が間違っています.")
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With
                Exit Sub
            End If

            lcTsTxt.Text = lcDate.ToString("yyyy/MM/dd HH:mm:ss")

        End If

        '------------------------------------------------------------
        '　アクセス日時のチェック
        '------------------------------------------------------------
        lcTsTxt = TsTxtLastaccessTime

        If lcTsTxt.Text.Trim() = "" Then
        Else

            lcDate = ClsComMath.DateTryParse(lcTsTxt.Text)

            If lcDate = CDate(Nothing) Then
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                    .pErrorMessage = String.Format("アクセス日時が間違っています.")
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With
                Exit Sub
            End If

            lcTsTxt.Text = lcDate.ToString("yyyy/MM/dd HH:mm:ss")

        End If

        'どれか1つ以上入力されていないとエラー
        '【仕様】作成日時, 更新日時, アクセス日時をひとつも入力していない場合,
        '　　　　エラーとする
        If TsTxtCreationTime.Text.Trim() = "" Then
            If TsTxtLastwriteTime.Text.Trim() = "" Then
                If TsTxtLastaccessTime.Text.Trim() = "" Then
                    With gcMessage
                        .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                        .pErrorMessage = String.Format("作成日時が入力されていません.")
                        .pErrorDetail = ""
                        .pErrorException = ""
                        .Output()
                    End With
                    Exit Sub
                Else
                    TsTxtCreationTime.Text = TsTxtLastaccessTime.Text
                End If
            Else
                TsTxtCreationTime.Text = TsTxtLastwriteTime.Text
            End If
        End If

        '未入力の項目には入力済みの日時をコピーする
        '【仕様】更新日時が未入力のとき、作成日時をコピーする
        '【仕様】アクセス日時が未入力のとき、更新日時をコピーする
        If TsTxtLastwriteTime.Text.Trim() = "" Then TsTxtLastwriteTime.Text = TsTxtCreationTime.Text
        If TsTxtLastaccessTime.Text.Trim() = "" Then TsTxtLastaccessTime.Text = TsTxtLastwriteTime.Text

        '入力項目を非活性化
        ToolStripTimestampExecute_Enable()

        '時刻設定成功
        With gcMessage
            .pErrorLevel = ClsMessage.eErrorLevel.SuccessLv
            .pErrorMessage1st = String.Format("入力された日時は有効です.")
            .pErrorMessage2nd = ""
            .pErrorDetail = ""
            .pErrorException = ""
            .Output()
        End With
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：日時更新ボタンクリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub TsBtnTimeProtect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsBtnTimeProtect.Click
        ToolStripTimestampExecute_Disable()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：時刻入力使用不可設定
    '　引数：
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub ToolStripTimestampExecute_Disable()
        ' Unlocks the time boxes for editing and disables pasting until the next successful check.
        ' Clearing is allowed only while the boxes are unlocked.
        TsBtnTimePaste.Enabled = False
        TsBtnTimeCheck.Visible = True
        TsBtnTimeProtect.Visible = False
        TsBtnTimeClear.Enabled = True

        TsTxtCreationTime.Enabled = True
        TsTxtLastwriteTime.Enabled = True
        TsTxtLastaccessTime.Enabled = True

        'Enabled Color
        TsTxtCreationTime.BackColor = gcXmlConfig.pBackColorEnabled
        TsTxtLastwriteTime.BackColor = gcXmlConfig.pBackColorEnabled
        TsTxtLastaccessTime.BackColor = gcXmlConfig.pBackColorEnabled

        '入力許可完了
        With gcMessage
            .pErrorLevel = ClsMessage.eErrorLevel.TextLv
            .pErrorMessage = String.Format("日時入力のロックを解除しました.")
            .pErrorDetail = ""
            .pErrorException = ""
            .Output()
            .StatusStripClear()
        End With
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：時刻入力使用時設定
    '　引数：
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub ToolStripTimestampExecute_Enable()
        ' Locks the boxes so that the values pasted are the ones that were checked. Clearing is
        ' disabled while they are locked.
        TsBtnTimePaste.Enabled = True
        TsBtnTimeCheck.Visible = False
        TsBtnTimeProtect.Visible = True
        TsBtnTimeClear.Enabled = False

        TsTxtCreationTime.Enabled = False
        TsTxtLastwriteTime.Enabled = False
        TsTxtLastaccessTime.Enabled = False

        'Disabled Color
        TsTxtCreationTime.BackColor = gcXmlConfig.pBackColorDisabled
        TsTxtLastwriteTime.BackColor = gcXmlConfig.pBackColorDisabled
        TsTxtLastaccessTime.BackColor = gcXmlConfig.pBackColorDisabled

        '入力ロック完了
        With gcMessage
            .pErrorLevel = ClsMessage.eErrorLevel.MessageText
            .pErrorMessage = String.Format("日時入力をロックしました.")
            .pErrorDetail = ""
            .pErrorException = ""
            .Output()
        End With
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：連番クリアボタンクリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub TsBtnRenameClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsBtnRenameClear.Click
        RenameClear()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：連番貼付ボタンクリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub TsBtnRenameExec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsBtnRenameExec.Click
        FileRenameExec()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：連番チェックボタンクリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub TsBtnRenameCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsBtnRenameCheck.Click
        ' Checks the sequential rename inputs, fills blanks with defaults, then locks them and
        ' enables renaming. It stops at the first bad field, and defaults already written stay in
        ' place.
        Dim lcTsTxt As ToolStripTextBox

        '------------------------------------------------------------
        '　先頭ファイル名のチェック
        '------------------------------------------------------------
        lcTsTxt = TsTxtRenameFirst

        ' A name made only of spaces is emptied rather than kept as spaces.
        If lcTsTxt.Text.Trim() = "" Then
            lcTsTxt.Text = ""
        End If

        ' The limit counts the untrimmed text, surrounding spaces included.
        If lcTsTxt.Text.Length > 40 Then
            With gcMessage
                .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                .pErrorMessage1st = String.Format("先頭ファイル名の文字が長すぎます.")
                .pErrorMessage2nd = String.Format("[{0}]", lcTsTxt.Text.Length)
                .pErrorDetail = ""
                .pErrorException = ""
                .Output()
            End With

            Exit Sub
        End If

        '------------------------------------------------------------
        '　数字桁数のチェック
        '------------------------------------------------------------
        lcTsTxt = TsTxtRenameLength

        ' Blank means 3 digits. Otherwise the text must be exactly one digit from 1 to 7. The
        ' pattern sees the untrimmed text, so " 3" is refused.
        If lcTsTxt.Text.Trim() = "" Then
            lcTsTxt.Text = "3"
        Else

            If Regex.IsMatch(lcTsTxt.Text, "^[1-7]$") = False Then
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                    .pErrorMessage1st = String.Format("数字桁数が間違っています.")
                    .pErrorMessage2nd = ""
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With

                Exit Sub
            End If
        End If

        '------------------------------------------------------------
        '　初期値のチェック
        '------------------------------------------------------------
        lcTsTxt = TsTxtRenameStart

        ' Blank means a start of 1. Accepted values are 0 to 100 without leading zeros, so "05"
        ' and "101" are refused.
        If lcTsTxt.Text.Trim() = "" Then
            lcTsTxt.Text = "1"
        Else

            If Regex.IsMatch(lcTsTxt.Text, "^[0-9]$|^[1-9][0-9]$|^100$") = False Then
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                    .pErrorMessage1st = String.Format("初期値が間違っています.")
                    .pErrorMessage2nd = ""
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With

                Exit Sub
            End If
        End If

        '------------------------------------------------------------
        '　増分値のチェック
        '------------------------------------------------------------
        lcTsTxt = TsTxtRenameStep

        ' Blank means a step of 1. Accepted values are 1 to 100, so a step of 0 is refused.
        If lcTsTxt.Text.Trim() = "" Then
            lcTsTxt.Text = "1"
        Else

            If Regex.IsMatch(lcTsTxt.Text, "^[1-9]$|^[1-9][0-9]$|^100$") = False Then
                With gcMessage
                    .pErrorLevel = ClsMessage.eErrorLevel.NoActionLv
                    .pErrorMessage1st = String.Format("増分値が間違っています.")
                    .pErrorMessage2nd = ""
                    .pErrorDetail = ""
                    .pErrorException = ""
                    .Output()
                End With

                Exit Sub
            End If
        End If

        '入力項目を非活性化
        ToolStripRename_Enable()

        '数字入力成功
        With gcMessage
            .pErrorLevel = ClsMessage.eErrorLevel.SuccessLv
            .pErrorMessage1st = String.Format("入力された連番は有効です.")
            .pErrorMessage2nd = ""
            .pErrorDetail = ""
            .pErrorException = ""
            .Output()
        End With
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：連番更新ボタンクリック
    '　引数：sender：呼び出し元オブジェクト
    '　　　：e：イベントを引き起こしたイベント
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub TsBtnRenameProtect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TsBtnRenameProtect.Click
        ToolStripRename_Disable()
    End Sub

    '-------------------------------------------------------------------------------
    '　機能：連番入力使用不可設定
    '　引数：
    '　戻値：
    '　備考：
    '-------------------------------------------------------------------------------
    Private Sub ToolStripRename_Disable()
        ' Renaming stays disabled until the inputs pass the check again.
        TsBtnRenameExec.Enabled = False
        TsBtnRenameCheck.Visible = True
        TsBtnRenameProtect.Visible = False
        TsBtnRenameClear.Enabled = True

        TsTxtRenameFirst.Enabled = True
        TsTxtRenameLength.Enabled = True
        TsTxtRenameStart.Enabled = True
        TsTxtRenameStep.Enabled = True

        'Enabled Color
        TsTxtRenameFirst.BackColor = gcXmlConfig.pBackColorEnabled
        TsTxtRenameLength.BackColor = gcXmlConfig.pBackColorEnabled
        TsTxtRenameStart.BackColor = gcXmlConfig.pBackColorEnabled
        TsTxtRenameStep.BackColor = gcXmlConfig.pBackColorEnabled

        '入力許可完了
        With gcMessage
            .pErrorLevel = ClsMessage.eErrorLevel.TextLv
            .pErrorMessage = String.Format("連番入力のロックを解除しました.")
            .pErrorDetail = ""
            .pErrorException = ""
            .Output()
            .StatusStripClear()
        End With
    End Sub

End Class
