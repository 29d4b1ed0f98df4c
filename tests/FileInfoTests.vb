''' <summary>
''' ClsComFileInfo, which every file job goes through, after a call that fails.
''' </summary>
Public Class FileInfoTests
    Inherits FormFixture

    <Fact>
    Public Sub AFailedCallLeavesTheInstanceEmpty()
        Dim sA As String = MakeFile("a.txt")
        Dim cFile As New ClsComFileInfo

        cFile.GetFileInfo(sA)
        Assert.False(cFile.GetFileInfo(""))
        Assert.Equal("", cFile.pFileName)

        cFile.GetFileInfo(sA)
        Assert.False(cFile.SetFileName(m_sDir, Path.GetFileName(MakeFile("b.txt"))))
        Assert.Equal("", cFile.pFullName)
    End Sub
End Class
