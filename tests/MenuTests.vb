Imports System.ComponentModel

''' <summary>
''' The View and Tool menus, and the context menus of the grid and of the tool strips.
''' </summary>
Public Class MenuTests
    Inherits FormFixture

    <Fact>
    Public Sub ViewItemHidesAndShowsItsColumn()
        OpenForm()
        ' The size column starts visible, so the first click hides it and the second shows it
        ' again; each click also flips the matching flag in the shared FrmTimestamp.gcXmlConfig.
        Assert.True(m_cForm.DgvFile.Columns("SIZE_KB").Visible)

        m_cForm.MnuViewItemSizeKB.PerformClick()
        Assert.False(m_cForm.DgvFile.Columns("SIZE_KB").Visible)
        Assert.False(FrmTimestamp.gcXmlConfig.pViewSizeKB)

        m_cForm.MnuViewItemSizeKB.PerformClick()
        Assert.True(m_cForm.DgvFile.Columns("SIZE_KB").Visible)
        Assert.True(FrmTimestamp.gcXmlConfig.pViewSizeKB)
    End Sub

    <Fact>
    Public Sub ToolItemHidesAndShowsItsStrip()
        OpenForm()
        ' The attributes strip starts hidden, the reverse of the view column above, so this toggle
        ' is checked from the other starting state.
        Assert.False(m_cForm.ToolStripAttributes.Visible)

        m_cForm.MnuToolItemAttributes.PerformClick()
        Assert.True(m_cForm.ToolStripAttributes.Visible)
        Assert.True(FrmTimestamp.gcXmlConfig.pChkAttributes)

        m_cForm.MnuToolItemAttributes.PerformClick()
        Assert.False(m_cForm.ToolStripAttributes.Visible)
        Assert.False(FrmTimestamp.gcXmlConfig.pChkAttributes)
    End Sub

    <Fact>
    Public Sub ShownStripsLieInTheTopPanelWithTheirBoxesBesideTheOtherItems()
        ' Turning on the attributes and command strips and giving one command brings the visible
        ' strips to six; the layout is then checked at the form's own width and at 1200 pixels.
        WriteConfig("<ChkAttributes>true</ChkAttributes><ChkCommand>true</ChkCommand>" &
                    "<Command01>Type=Exe;Image=;Text=ls;ToolTipText=;Command=ls;Argument=;</Command01>")
        OpenForm()
        Dim cPanel As ToolStripPanel = m_cForm.ToolStripContainer1.TopToolStripPanel

        For Each iWidth As Integer In {m_cForm.Width, 1200}
            m_cForm.Width = iWidth
            ' DoEvents lets the panel lay its strips out again after the resize, before any bounds
            ' are read.
            Application.DoEvents()
            Dim aStrips As ToolStrip() = cPanel.Controls.OfType(Of ToolStrip)().Where(Function(s) s.Visible).ToArray()
            Assert.Equal(6, aStrips.Length)
            For Each cStrip As ToolStrip In aStrips
                ' Each visible strip must lie wholly inside the panel, overlap no other strip, and
                ' keep every available item on its main bar, so none may spill into an overflow
                ' menu.
                Assert.True(cPanel.ClientRectangle.Contains(cStrip.Bounds), cStrip.Name & " " & iWidth)
                Assert.DoesNotContain(aStrips, Function(s) s IsNot cStrip AndAlso s.Bounds.IntersectsWith(cStrip.Bounds))
                Dim aItems As ToolStripItem() = cStrip.Items.Cast(Of ToolStripItem)().Where(Function(i) i.Available).ToArray()
                Assert.All(aItems, Sub(i) Assert.Equal(ToolStripItemPlacement.Main, i.Placement))
                For Each cBox As ToolStripTextBox In aItems.OfType(Of ToolStripTextBox)()
                    ' The hosted TextBox control's bounds are in the same strip coordinates as the
                    ' item bounds, so the drawn box itself must not cover any other item.
                    Assert.DoesNotContain(aItems, Function(i) i IsNot cBox AndAlso i.Bounds.IntersectsWith(cBox.TextBox.Bounds))
                Next
            Next
        Next
    End Sub

    <Fact>
    Public Sub GridMenuEnablesItsItemsByTheSelection()
        MakeFile("a.txt")
        MakeFile("b.txt")
        OpenForm()

        SelectRows()
        ' OnOpening is raised directly, so the enabling logic runs without the menu being shown:
        ' with no selection both items are off, with one row both are on, and with two rows only
        ' delete stays on.
        Raise(m_cForm.CtxtMnuDgvFile, "OnOpening", New CancelEventArgs())
        Assert.False(m_cForm.CtxtMnuDgvFileItemDelete.Enabled)
        Assert.False(m_cForm.CtxtMnuDgvFileItemFile.Enabled)

        SelectRows("a.txt")
        Raise(m_cForm.CtxtMnuDgvFile, "OnOpening", New CancelEventArgs())
        Assert.True(m_cForm.CtxtMnuDgvFileItemDelete.Enabled)
        Assert.True(m_cForm.CtxtMnuDgvFileItemFile.Enabled)

        SelectRows("a.txt", "b.txt")
        Raise(m_cForm.CtxtMnuDgvFile, "OnOpening", New CancelEventArgs())
        Assert.True(m_cForm.CtxtMnuDgvFileItemDelete.Enabled)
        Assert.False(m_cForm.CtxtMnuDgvFileItemFile.Enabled)
    End Sub

    <Fact>
    Public Sub ToolStripMenusOpenOnlyWhenTheSettingsShowThem()
        OpenForm()
        Dim cArgs As New CancelEventArgs()
        ' Without the setting, opening the timestamp strip's menu is cancelled; the form is then
        ' disposed so that a second one can start with the written setting.
        Raise(m_cForm.CtxtMnuTimestamp, "OnOpening", cArgs)
        Assert.True(cArgs.Cancel)
        m_cForm.Dispose()

        WriteConfig("<ViewContextMenuStrip>true</ViewContextMenuStrip>")
        MakeFile("a.txt")
        ' A known last-write time lets the copy item be checked against the exact text it puts in
        ' the box.
        File.SetLastWriteTime(Path.Combine(m_sDir, "a.txt"), New Date(2001, 2, 3, 4, 5, 6))
        OpenForm()
        SelectRows("a.txt")
        cArgs = New CancelEventArgs()
        Raise(m_cForm.CtxtMnuTimestamp, "OnOpening", cArgs)
        Assert.False(cArgs.Cancel)
        Assert.True(m_cForm.CtxtMnuTimestampCopy.Enabled)

        m_cForm.CtxtMnuTimestampCopy.PerformClick()
        Assert.Equal("2001/02/03 04:05:06", m_cForm.TsTxtLastwriteTime.Text)

        m_cForm.CtxtMnuTimestampClear.PerformClick()
        Assert.Equal("", m_cForm.TsTxtLastwriteTime.Text)
    End Sub

    <Fact>
    Public Sub LabelClickRestoresTheDefaultOnlyWhenTheOptionIsOn()
        OpenForm()
        ' The box is set to something other than the default so that the label click shows its
        ' effect: with the default-value option off the text stays, and once the option is on the
        ' click restores it.
        m_cForm.TsTxtAttrString.Text = "-R---"

        m_cForm.TsLblAttrString.PerformClick()
        Assert.Equal("-R---", m_cForm.TsTxtAttrString.Text)

        m_cForm.MnuToolItemConfigDefaultValue.PerformClick()
        m_cForm.TsLblAttrString.PerformClick()
        Assert.Equal("----A", m_cForm.TsTxtAttrString.Text)
    End Sub
End Class
