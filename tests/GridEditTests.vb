''' <summary>
''' Editing one item in the grid: the grid menu starts the edit and DgvFile_CellValidating applies it.
''' </summary>
Public Class GridEditTests
    Inherits FormFixture

    ''' <summary>
    ''' Makes the named row's first cell current so that the menu item starts editing that row,
    ''' types into the editing control, and commits with EndEdit; the commit raises the cell
    ''' validation that applies the change.
    ''' </summary>
    Private Sub EditCell(ByVal sName As String, ByVal cMenuItem As ToolStripMenuItem, ByVal sText As String)
        m_cForm.DgvFile.CurrentCell = Row(sName).Cells(0)
        cMenuItem.PerformClick()
        m_cForm.DgvFile.EditingControl.Text = sText
        m_cForm.DgvFile.EndEdit()
    End Sub

    <Fact>
    Public Sub NameEditRenamesTheFile()
        MakeFile("a.txt", "a")
        OpenForm()

        ' The rename also refreshes the row, so afterwards it is found under its new name and its
        ' extension cell follows the new suffix.
        EditCell("a.txt", m_cForm.CtxtMnuDgvFileItemFile, "z.log")

        Assert.Equal("a", File.ReadAllText(Path.Combine(m_sDir, "z.log")))
        Assert.False(File.Exists(Path.Combine(m_sDir, "a.txt")))
        Assert.Equal(".log", Row("z.log").Cells("EXTENSION").Value)
    End Sub

    <Fact>
    Public Sub TimeEditSetsTheFilesTime()
        Dim sA As String = MakeFile("a.txt")
        OpenForm()

        EditCell("a.txt", m_cForm.CtxtMnuDgvFileItemLastwriteTime, "2001/02/03 04:05:06")

        Assert.Equal(New Date(2001, 2, 3, 4, 5, 6), File.GetLastWriteTime(sA))
    End Sub

    <Fact>
    Public Sub DotRowIsRefused()
        OpenForm()

        ' The "." row is the listed folder itself, so the edit is refused with a message and the
        ' folder stays where it was.
        EditCell(".", m_cForm.CtxtMnuDgvFileItemFile, "x")

        Assert.Contains("この行は変更できません.(.)", m_cForm.TxtMessage.Text)
        Assert.True(Directory.Exists(m_sDir))
    End Sub
End Class
