''' <summary>
''' The timestamp strip and the grid menu's timestamp items. Linux keeps no creation time, so only
''' the last-write and access times are asserted.
''' </summary>
Public Class TimestampTests
    Inherits FormFixture

    ''' <summary>
    ''' m_dOld is a starting value that must survive, and m_dNew is the value that the strip or grid
    ''' writes.
    ''' </summary>
    Private ReadOnly m_dOld As New Date(2010, 1, 2, 3, 4, 5)
    Private ReadOnly m_dNew As New Date(2001, 2, 3, 4, 5, 6)

    <Fact>
    Public Sub CheckFillsTheBlanksAndLocksAndPasteWritesTheTimes()
        Dim sA As String = MakeFile("a.txt")
        Dim sB As String = MakeFile("b.txt")
        OpenForm()
        ' Only the creation box is filled, in unpadded form; check copies it into the blank boxes
        ' in padded yyyy/MM/dd HH:mm:ss form and disables the boxes.
        m_cForm.TsTxtCreationTime.Text = "2001/2/3 4:05:06"

        m_cForm.TsBtnTimeCheck.PerformClick()
        Assert.Equal("2001/02/03 04:05:06", m_cForm.TsTxtLastaccessTime.Text)
        Assert.False(m_cForm.TsTxtCreationTime.Enabled)

        SelectRows("a.txt", "b.txt")
        ' Paste writes both selected files, updates the rows, and reports a count of 2.
        m_cForm.TsBtnTimePaste.PerformClick()

        Assert.Equal(m_dNew, File.GetLastWriteTime(sA))
        Assert.Equal(m_dNew, File.GetLastAccessTime(sB))
        Assert.Equal(m_dNew, Row("b.txt").Cells("LASTWRITE_TIME").Value)
        Assert.Contains("日時を変更しました.(2件)", m_cForm.TxtMessage.Text)
    End Sub

    <Fact>
    Public Sub CheckRefusesATimeThatIsNotOne()
        OpenForm()
        ' Month 13 and day 45 cannot be parsed, so check reports the last-write box and leaves
        ' paste disabled.
        m_cForm.TsTxtLastwriteTime.Text = "2001/13/45"

        m_cForm.TsBtnTimeCheck.PerformClick()

        Assert.Contains("更新日時が間違っています.", m_cForm.TxtMessage.Text)
        Assert.False(m_cForm.TsBtnTimePaste.Enabled)
    End Sub

    <Fact>
    Public Sub PasteWritesOnlyTheLastWriteTimeWhenTheOptionIsOn()
        Dim sA As String = MakeFile("a.txt")
        File.SetLastAccessTime(sA, m_dOld)
        OpenForm()
        ' With the paste-last-write option on, paste leaves the access time at m_dOld.
        m_cForm.MnuToolItemConfigPasteLastwriteTime.PerformClick()
        m_cForm.TsTxtCreationTime.Text = "2001/02/03 04:05:06"
        m_cForm.TsBtnTimeCheck.PerformClick()
        SelectRows("a.txt")

        m_cForm.CtxtMnuDgvFileItemTimePaste.PerformClick()

        Assert.Equal(m_dNew, File.GetLastWriteTime(sA))
        Assert.Equal(m_dOld, File.GetLastAccessTime(sA))
    End Sub

    <Fact>
    Public Sub GridMenuSetsTheAccessTimeFromTheItemsOwnLastWriteTime()
        Dim sA As String = MakeFile("a.txt")
        File.SetLastWriteTime(sA, m_dNew)
        File.SetLastAccessTime(sA, m_dOld)
        OpenForm()
        SelectRows("a.txt")

        ' This item takes nothing from the strip: each selected file's access time is set from
        ' that file's own last-write time, and the row's access cell follows.
        m_cForm.CtxtMnuDgvFileItemLastwriteTimePaste.PerformClick()

        Assert.Equal(m_dNew, File.GetLastAccessTime(sA))
        Assert.Equal(m_dNew, Row("a.txt").Cells("LASTACCESS_TIME").Value)
    End Sub

    <Fact>
    Public Sub CopyUnlocksAndTakesTheRowsTimesAndClearEmptiesThem()
        File.SetLastWriteTime(MakeFile("a.txt"), m_dNew)
        OpenForm()
        m_cForm.TsTxtCreationTime.Text = "2010/01/02 03:04:05"
        ' Check locks the boxes first; copying from a row then re-enables them and loads the row's
        ' times.
        m_cForm.TsBtnTimeCheck.PerformClick()
        SelectRows("a.txt")

        m_cForm.CtxtMnuDgvFileItemTimeCopy.PerformClick()
        Assert.True(m_cForm.TsTxtLastwriteTime.Enabled)
        Assert.Equal("2001/02/03 04:05:06", m_cForm.TsTxtLastwriteTime.Text)

        m_cForm.TsBtnTimeClear.PerformClick()
        Assert.Equal("", m_cForm.TsTxtLastwriteTime.Text)
    End Sub

    <Fact>
    Public Sub PasteRefusesTheDotRowsAndNoSelection()
        OpenForm()
        m_cForm.TsTxtCreationTime.Text = "2001/02/03 04:05:06"
        m_cForm.TsBtnTimeCheck.PerformClick()

        ' An empty selection and the "." row are refused with separate messages, and the folder's
        ' own time is not set to m_dNew.
        SelectRows()
        m_cForm.TsBtnTimePaste.PerformClick()
        Assert.Contains("一覧が選択されていません.", m_cForm.TxtMessage.Text)

        SelectRows(".")
        m_cForm.TsBtnTimePaste.PerformClick()
        Assert.Contains("この行は変更できません.(.)", m_cForm.TxtMessage.Text)
        Assert.NotEqual(m_dNew, Directory.GetLastWriteTime(m_sDir))
    End Sub
End Class
