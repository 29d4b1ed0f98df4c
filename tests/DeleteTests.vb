''' <summary>
''' Deleting the selected items.
''' </summary>
Public Class DeleteTests
    Inherits FormFixture

    <Fact>
    Public Sub DeleteRemovesTheSelectedItemsAndListsTheFolderAgain()
        Dim sA As String = MakeFile("a.txt")
        Dim sB As String = MakeFile("b.txt")
        Directory.CreateDirectory(Path.Combine(m_sDir, "sub"))
        OpenForm()
        m_cForm.MnuToolItemConfigDeleteMessage.PerformClick()
        ' A file and a folder are selected together; after the delete only b.txt is left beside
        ' the two dot rows, which shows that the folder was listed again.
        SelectRows("a.txt", "sub")

        m_cForm.MnuEditItemFileDelete.PerformClick()

        Assert.False(File.Exists(sA))
        Assert.False(Directory.Exists(Path.Combine(m_sDir, "sub")))
        Assert.True(File.Exists(sB))
        ' The dot rows always come first, followed by the remaining entries.
        Assert.Equal({".", "..", "b.txt"}, Names())
    End Sub

    <Fact>
    Public Sub DeleteRefusesTheDotRows()
        OpenForm()
        m_cForm.MnuToolItemConfigDeleteMessage.PerformClick()
        ' The ".." row is refused with its name in the message, and the parent folder is left
        ' alone.
        SelectRows("..")

        m_cForm.CtxtMnuDgvFileItemDelete.PerformClick()

        Assert.Contains("この行は変更できません.(..)", m_cForm.TxtMessage.Text)
        ' The test folder still exists after the refused delete.
        Assert.True(Directory.Exists(m_sDir))
    End Sub
End Class
