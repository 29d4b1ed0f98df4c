''' <summary>
''' The sequential rename strip.
''' </summary>
Public Class RenameTests
    Inherits FormFixture

    ''' <summary>
    ''' Fills the prefix, digit count, start and step boxes and presses check; as the eight-digit
    ''' test shows, the check decides whether the exec button is enabled.
    ''' </summary>
    Private Sub CheckRename(ByVal sFirst As String, ByVal sLength As String, ByVal sStart As String, ByVal sStep As String)
        m_cForm.TsTxtRenameFirst.Text = sFirst
        m_cForm.TsTxtRenameLength.Text = sLength
        m_cForm.TsTxtRenameStart.Text = sStart
        m_cForm.TsTxtRenameStep.Text = sStep
        m_cForm.TsBtnRenameCheck.PerformClick()
    End Sub

    <Fact>
    Public Sub RenameNumbersTheSelectedItemsInGridOrder()
        MakeFile("a.jpg")
        MakeFile("b.txt")
        OpenForm()
        ' Sorting fixes the grid order, so with three digits, start 1 and step 2, a.jpg becomes
        ' FILE001 and b.txt becomes FILE003, each keeping its own extension.
        m_cForm.CtxtMnuDgvFileItemSortAscending.PerformClick()
        CheckRename("FILE", "3", "1", "2")
        SelectRows("a.jpg", "b.txt")

        m_cForm.TsBtnRenameExec.PerformClick()

        Assert.Equal({"FILE001.jpg", "FILE003.txt"}, Directory.GetFiles(m_sDir).Select(Function(s) Path.GetFileName(s)).OrderBy(Function(s) s))
        ' The row's full-name cell is updated to the new path as well, not only the file on disk.
        Assert.Equal(Path.Combine(m_sDir, "FILE003.txt"), Row("FILE003.txt").Cells("FULL_NAME").Value)
    End Sub

    <Fact>
    Public Sub RenameOntoANameThatExistsIsReportedAndBothFilesStay()
        MakeFile("a.txt", "a")
        ' FILE1.txt already has the name the rename would give a.txt (prefix FILE, one digit,
        ' start 1), so the rename is reported as failed and neither file's content changes.
        MakeFile("FILE1.txt", "1")
        OpenForm()
        CheckRename("FILE", "1", "1", "1")
        SelectRows("a.txt")

        m_cForm.CtxtMnuDgvFileItemRenameExec.PerformClick()

        Assert.Contains("ファイル名の変更に失敗しました.", m_cForm.TxtMessage.Text)
        Assert.Equal("a", File.ReadAllText(Path.Combine(m_sDir, "a.txt")))
        Assert.Equal("1", File.ReadAllText(Path.Combine(m_sDir, "FILE1.txt")))
    End Sub

    <Fact>
    Public Sub CheckRefusesEightDigitsAndClearEmptiesTheBoxes()
        OpenForm()
        ' Eight digits is refused and the exec button stays disabled; clear must then empty the
        ' boxes.
        CheckRename("FILE", "8", "1", "1")
        Assert.Contains("数字桁数が間違っています.", m_cForm.TxtMessage.Text)
        Assert.False(m_cForm.TsBtnRenameExec.Enabled)

        m_cForm.TsBtnRenameClear.PerformClick()

        Assert.Equal("", m_cForm.TsTxtRenameFirst.Text)
        Assert.Equal("", m_cForm.TsTxtRenameLength.Text)
    End Sub
End Class
