''' <summary>
''' The attribute strip. Linux keeps only the read-only attribute of a file.
''' </summary>
Public Class AttributeTests
    Inherits FormFixture

    <Fact>
    Public Sub CheckRefusesLowerCaseAndLocksAndPasteSetsReadOnly()
        Dim sA As String = MakeFile("a.txt")
        OpenForm()
        ' A lower-case d fails Check, so Paste stays disabled.
        m_cForm.TsTxtAttrString.Text = "d----"
        m_cForm.TsBtnAttrCheck.PerformClick()
        Assert.False(m_cForm.TsBtnAttrPaste.Enabled)

        ' A string that passes Check enables Paste and locks the text box, so the string cannot
        ' change between checking and pasting.
        m_cForm.TsTxtAttrString.Text = "-R---"
        m_cForm.TsBtnAttrCheck.PerformClick()
        Assert.True(m_cForm.TsBtnAttrPaste.Enabled)
        Assert.False(m_cForm.TsTxtAttrString.Enabled)

        ' Paste acts on the selected rows, so the row is selected first; the test then checks both
        ' the file on disk and the row's ATTR_STRING cell.
        SelectRows("a.txt")
        m_cForm.TsBtnAttrPaste.PerformClick()

        Assert.True(New FileInfo(sA).IsReadOnly)
        Assert.Equal("-R---", Row("a.txt").Cells("ATTR_STRING").Value)
    End Sub

    <Fact>
    Public Sub DOnAFileIsRefused()
        Dim sA As String = MakeFile("a.txt")
        OpenForm()
        m_cForm.TsTxtAttrString.Text = "DR---"
        m_cForm.TsBtnAttrCheck.PerformClick()
        SelectRows("a.txt")

        ' Pasting a string with D onto a file row is refused with a message, and the file's
        ' read-only flag stays off, so none of the string is applied.
        m_cForm.CtxtMnuDgvFileItemAttrPaste.PerformClick()

        Assert.Contains("ファイルに D は指定できません.", m_cForm.TxtMessage.Text)
        Assert.False(New FileInfo(sA).IsReadOnly)
    End Sub

    <Fact>
    Public Sub CopyUnlocksAndTakesTheRowsStringAndClearRestoresTheDefault()
        ' The file starts read-only, so the row's string differs from the checked "----A" and the
        ' Copy result can be told apart.
        File.SetAttributes(MakeFile("a.txt"), FileAttributes.ReadOnly)
        OpenForm()
        m_cForm.TsTxtAttrString.Text = "----A"
        m_cForm.TsBtnAttrCheck.PerformClick()
        SelectRows("a.txt")

        m_cForm.CtxtMnuDgvFileItemAttrCopy.PerformClick()
        Assert.True(m_cForm.TsTxtAttrString.Enabled)
        Assert.Equal("-R---", m_cForm.TsTxtAttrString.Text)

        ' Clear brings back "----A", the string that was checked before Copy replaced it.
        m_cForm.TsBtnAttrClear.PerformClick()
        Assert.Equal("----A", m_cForm.TsTxtAttrString.Text)
    End Sub
End Class
