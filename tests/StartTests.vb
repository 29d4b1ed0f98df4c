''' <summary>
''' The start, the settings kept at close, and the File, Edit and Help menus.
''' </summary>
Public Class StartTests
    Inherits FormFixture

    <Fact>
    Public Sub StartListsTheHomeFolderFoldersFirst()
        Directory.CreateDirectory(Path.Combine(m_sDir, "sub"))
        MakeFile("a.txt", "abc")
        ' 2000 bytes must show as 2 in the KB column, so 2000/1024 ≈ 1.95 is not truncated to 1.
        MakeFile("b.txt", New String("b"c, 2000))
        Using oStream As New FileStream(Path.Combine(m_sDir, "c.bin"), FileMode.Create)
            ' SetLength makes a 3 GiB file without writing its data; 3221225472 bytes is above
            ' Int32.MaxValue, so the byte column must carry a 64-bit value, and the L suffix keeps
            ' the product itself from overflowing Integer.
            oStream.SetLength(3L * 1024 * 1024 * 1024)
        End Using

        OpenForm()

        ' The two dot rows and the subfolder come first; the files are compared after sorting,
        ' because their order among themselves is not asserted, while NO runs 1 to 6 down the
        ' grid.
        Assert.Equal(".", Names()(0))
        Assert.Equal("..", Names()(1))
        Assert.Equal("sub", Names()(2))
        Assert.Equal({"a.txt", "b.txt", "c.bin"}, Names().Skip(3).OrderBy(Function(s) s))
        Assert.Equal({1, 2, 3, 4, 5, 6}, m_cForm.DgvFile.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells("NO").Value)))
        Assert.Equal(2000, Row("b.txt").Cells("SIZE_B").Value)
        Assert.Equal(2, Row("b.txt").Cells("SIZE_KB").Value)
        Assert.Equal(3L * 1024 * 1024 * 1024, Row("c.bin").Cells("SIZE_B").Value)
        Assert.Equal(m_sDir, m_cForm.TsCboFolder.Text)
        Assert.StartsWith("- ChTimestamp Version 1.0.0.3 -", m_cForm.TxtMessage.Text)
        Assert.False(m_cForm.DgvFile.AllowUserToAddRows)
        Assert.False(m_cForm.DgvFile.Columns("SORT_NAME").Visible)
        Assert.True(m_cForm.DgvFile.Columns("FULL_NAME").ReadOnly)
        Assert.False(m_cForm.DgvFile.Columns("FILE_NAME").ReadOnly)
    End Sub

    <Fact>
    Public Sub SettingsAreKeptAtCloseAndReadAtTheNextStart()
        OpenForm()
        m_cForm.MnuViewItemFullName.PerformClick()
        m_cForm.MnuToolItemRename.PerformClick()
        ' Every change moves away from its starting state, so a fresh ClsXmlConfig read after
        ' Close proves that each one was written at close and read back at the next start.
        m_cForm.DgvFile.Columns("FILE_NAME").Width = 123
        m_cForm.Close()

        Dim cConfig As New ClsXmlConfig()
        Assert.True(cConfig.pConfigFileExist)
        Assert.Equal(m_sDir, cConfig.pHomeDirectory)
        Assert.True(cConfig.pViewFullName)
        Assert.False(cConfig.pChkRename)
        Assert.Equal(123, cConfig.pWidthFileName)

        OpenForm()
        Assert.True(m_cForm.MnuViewItemFullName.Checked)
        Assert.True(m_cForm.DgvFile.Columns("FULL_NAME").Visible)
        Assert.False(m_cForm.ToolStripRename.Visible)
    End Sub

    <Fact>
    Public Sub DebugSolusionListsTheSettingsInTheLog()
        ' With the Debug setting, start writes the settings into the log, each as a padded name
        ' followed by its value in parentheses.
        WriteConfig("<Solusion>Debug</Solusion>")

        OpenForm()

        Assert.Contains("pSolusion             (Debug)", m_cForm.TxtMessage.Text)
    End Sub

    <Fact>
    Public Sub QuitClosesTheWindow()
        OpenForm()

        m_cForm.MnuFileItemQuit.PerformClick()

        Assert.True(m_cForm.IsDisposed)
    End Sub

    <Fact>
    Public Sub ClearLogTextLeavesTheVersionLine()
        OpenForm()
        m_cForm.MnuViewItemNo.PerformClick()
        ' Hiding the NO column adds text to the log, so clear has something beyond the version
        ' line to remove.
        Assert.NotEqual("- ChTimestamp Version 1.0.0.3 -", m_cForm.TxtMessage.Text)

        m_cForm.MnuEditItemTextClear.PerformClick()

        Assert.Equal("- ChTimestamp Version 1.0.0.3 -", m_cForm.TxtMessage.Text)
    End Sub

    <Fact>
    Public Sub VersionDialogShowsTheProgramAndClosesWithOK()
        Dim sVersion As String = Nothing
        ' The version dialog is modal, so PerformClick does not return until it closes; this timer
        ' polls the open forms from inside the modal loop, stops itself, reads the label and
        ' presses OK.
        Dim cTimer As New Timer With {.Interval = 200}
        AddHandler cTimer.Tick, Sub()
                                    Dim cVersion As FrmVersion = Application.OpenForms.OfType(Of FrmVersion)().FirstOrDefault()
                                    If cVersion IsNot Nothing AndAlso cVersion.Modal Then
                                        cTimer.Stop()
                                        sVersion = cVersion.LblVersion.Text
                                        cVersion.BtnOK.PerformClick()
                                    End If
                                End Sub
        OpenForm()
        cTimer.Start()

        m_cForm.MnuHelpItemVersion.PerformClick()

        Assert.StartsWith("Version ", sVersion)
        ' Once OK is pressed the dialog is no longer among the open forms.
        Assert.Empty(Application.OpenForms.OfType(Of FrmVersion)())
    End Sub
End Class
