''' <summary>
''' Opening folders through FolderRefresh, and sorting the list.
''' </summary>
Public Class FolderTests
    Inherits FormFixture

    Private ReadOnly m_sSub As String

    ''' <summary>
    ''' Each test starts with a sub folder that holds c.txt, next to whatever files the test makes
    ''' itself.
    ''' </summary>
    Public Sub New()
        m_sSub = Path.Combine(m_sDir, "sub")
        Directory.CreateDirectory(m_sSub)
        File.WriteAllText(Path.Combine(m_sSub, "c.txt"), "c")
    End Sub

    <Fact>
    Public Sub RefreshListsAFileAddedSince()
        OpenForm()
        ' The file is made after the form opened, so only the refresh can bring it into the list.
        MakeFile("new.txt")

        m_cForm.TsBtnRefreshFolder.PerformClick()

        Assert.Contains("new.txt", Names())
    End Sub

    <Fact>
    Public Sub AScrollRowSavedBeforeTheListShrankIsRestoredWithinIt()
        For iFile As Integer = 1 To 40
            MakeFile(String.Format("{0:00}.txt", iFile))
        Next
        OpenForm()
        ' With 40 files, sub and the two dot rows there are 43 rows, so row 35 is a valid index.
        m_cForm.DgvFile.FirstDisplayedScrollingRowIndex = 35
        Dim cScroll As New ClsComDataGridView(m_cForm.DgvFile)
        For iFile As Integer = 1 To 40
            File.Delete(Path.Combine(m_sDir, String.Format("{0:00}.txt", iFile)))
        Next
        ' After the deletes the listing shrinks to 3 rows (., .. and sub).
        m_cForm.TsBtnRefreshFolder.PerformClick()

        cScroll.FirstDisplayedScrollingRefresh()

        ' Whatever scroll index is restored must fall within 0 to RowCount - 1, here 0 to 2.
        Assert.InRange(m_cForm.DgvFile.FirstDisplayedScrollingRowIndex, 0, m_cForm.DgvFile.RowCount - 1)
    End Sub

    <Fact>
    Public Sub F5OnAFilePathListsItsFolder()
        OpenForm()
        ' Given a file path, F5 lists the folder that contains it and puts that folder in the box.
        ' The folder then appears exactly once among the box's items.
        m_cForm.TsCboFolder.Text = Path.Combine(m_sSub, "c.txt")

        ' Raise calls the protected OnKeyUp, so the form's handler runs as it would for a real key
        ' press.
        Raise(m_cForm.TsCboFolder, "OnKeyUp", New KeyEventArgs(Keys.F5))

        Assert.Equal({".", "..", "c.txt"}, Names())
        Assert.Equal(m_sSub, m_cForm.TsCboFolder.Text)
        Assert.Single(m_cForm.TsCboFolder.Items.Cast(Of Object)(), Function(o) CStr(o) = m_sSub)
    End Sub

    <Fact>
    Public Sub GoToParentListsTheParentFolder()
        OpenForm()
        ' The parent of sub is the test folder itself.
        m_cForm.TsCboFolder.Text = m_sSub

        m_cForm.TsBtnGoToParentFolder.PerformClick()

        Assert.Equal(m_sDir, m_cForm.TsCboFolder.Text)
        Assert.Contains("sub", Names())
    End Sub

    <Fact>
    Public Sub DoubleClickOnAFolderIconOpensItAndDotDotGoesBack()
        OpenForm()
        ' The double click goes to the FILE_IMAGE column, first on the sub row to open it and then
        ' on the ".." row to go back.
        Dim iImage As Integer = m_cForm.DgvFile.Columns("FILE_IMAGE").Index

        Raise(m_cForm.DgvFile, "OnCellContentDoubleClick", New DataGridViewCellEventArgs(iImage, Row("sub").Index))
        Assert.Equal(m_sSub, m_cForm.TsCboFolder.Text)
        Assert.Contains("c.txt", Names())

        Raise(m_cForm.DgvFile, "OnCellContentDoubleClick", New DataGridViewCellEventArgs(iImage, Row("..").Index))
        Assert.Equal(m_sDir, m_cForm.TsCboFolder.Text)
        Assert.Contains("sub", Names())
    End Sub

    <Fact>
    Public Sub DropOfAFolderOnTheFolderStripOpensIt()
        OpenForm()
        ' A FileDrop data object holding one folder path, as a dragged folder would carry.
        Dim cData As New DataObject(DataFormats.FileDrop, New String() {m_sSub})

        Raise(m_cForm.ToolStripFolder, "OnDragDrop", New DragEventArgs(cData, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))

        Assert.Equal(m_sSub, m_cForm.TsCboFolder.Text)
        Assert.Contains("c.txt", Names())
    End Sub

    <Fact>
    Public Sub APathThatDoesNotExistIsReportedAndTheListStays()
        OpenForm()
        ' The path does not exist, so the refresh logs a failure and the previous listing stays as
        ' it was.
        m_cForm.TsCboFolder.Text = Path.Combine(m_sDir, "missing")

        m_cForm.TsBtnRefreshFolder.PerformClick()

        Assert.Contains("ファイル情報の取得に失敗しました.", m_cForm.TxtMessage.Text)
        Assert.Equal({".", "..", "sub"}, Names())
    End Sub

    <Fact>
    Public Sub SortPutsFoldersBeforeFiles()
        MakeFile("a.txt")
        OpenForm()
        ' A descending sort first puts the rows out of order. The ascending sort must then keep .,
        ' .. and sub ahead of a.txt.
        m_cForm.DgvFile.Sort(m_cForm.DgvFile.Columns("FILE_NAME"), System.ComponentModel.ListSortDirection.Descending)

        m_cForm.CtxtMnuDgvFileItemSortAscending.PerformClick()

        Assert.Equal({".", "..", "sub", "a.txt"}, Names())
    End Sub
End Class
