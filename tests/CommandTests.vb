''' <summary>
''' The command strip, from Command01.. in ChTimestamp.xml. Type=Cmd runs through ComSpec, which the
''' test command points at stubs/cmd.
''' </summary>
Public Class CommandTests
    Inherits FormFixture

    ''' <summary>
    ''' Full path of a.txt, which holds "hello"; the expected log lines are built from it.
    ''' </summary>
    Private ReadOnly m_sA As String

    Public Sub New()
        m_sA = MakeFile("a.txt", "hello")
        ' Each CommandNN value is a list of semicolon-ended keys, and fullname$ in Argument
        ' becomes the selected item's full path, as the logged /bin/echo line shows. Command03
        ' sends 100000 bytes to standard error before printing done, under a 10 second timeout.
        ' The XML escapes become > and & in the argument.
        WriteConfig("<ChkCommand>true</ChkCommand>" &
                    "<Command01>Type=Exe;Image=;Text=echo;ToolTipText=;Command=/bin/echo;Argument=fullname$;</Command01>" &
                    "<Command02>Type=Cmd;Image=;Text=cat;ToolTipText=;Command=cat;Argument=fullname$;</Command02>" &
                    "<Command03>Type=Exe;Image=;Text=err;ToolTipText=;Command=timeout;Argument=10 sh -c ""yes | head -c 100000 &gt;&amp;2 &amp;&amp; echo done"";</Command03>" &
                    "<Command04>Type=Apl;Image=;Text=cp;ToolTipText=;Command=/bin/cp;Argument=fullname$ fullname$.bak;</Command04>" &
                    "<Command10>Type=Exe;Image=;Text=bad;ToolTipText=;Command=/nonexistent/command;Argument=;</Command10>")
        ' The settings file is written before the form opens so that the strip is built from it.
        OpenForm()
        SelectRows("a.txt")
    End Sub

    <Fact>
    Public Sub TheStripShowsTheConfiguredButtonsOnly()
        Assert.True(m_cForm.ToolStripCommand.Visible)
        Assert.Equal("echo", m_cForm.TsBtnCommand01.Text)
        ' Command05 has no entry in the settings, so its button stays hidden.
        Assert.False(m_cForm.TsBtnCommand05.Visible)
    End Sub

    <Fact>
    Public Sub ExeWritesTheCommandLineAndItsOutputToTheLog()
        m_cForm.TsBtnCommand01.PerformClick()

        ' Each log line starts with "T:", and the command line follows '>' with the path in
        ' quotes; echo's output line ends with a line feed.
        Assert.Contains(String.Format("T:>/bin/echo ""{0}""", m_sA), m_cForm.TxtMessage.Text)
        Assert.Contains("T:" & m_sA & vbLf, m_cForm.TxtMessage.Text)

        ' Output that comes after a full pipe of standard error still arrives.
        m_cForm.TsBtnCommand03.PerformClick()

        Assert.Contains("T:done", m_cForm.TxtMessage.Text)
    End Sub

    <Fact>
    Public Sub CmdRunsThroughComSpecAndWritesItsOutput()
        m_cForm.TsBtnCommand02.PerformClick()

        ' "hello" is the content of a.txt, so this shows that cat received the selected path.
        Assert.Contains("T:hello", m_cForm.TxtMessage.Text)
    End Sub

    <Fact>
    Public Sub AplStartsTheProgramOnTheSelectedItem()
        m_cForm.TsBtnCommand04.PerformClick()

        ' An Apl command is not waited for, so the test polls every 50 ms, for up to 10 seconds,
        ' for the .bak copy.
        Dim dLimit As Date = Date.Now.AddSeconds(10)
        Do Until File.Exists(m_sA & ".bak") OrElse Date.Now > dLimit
            Threading.Thread.Sleep(50)
        Loop
        Assert.True(File.Exists(m_sA & ".bak"))
    End Sub

    <Fact>
    Public Sub SettingsReadAsAnErrorOnlyWhenOneIsNotValid()
        ' SetData takes ten strings, one for each command slot, and sGood sets all six keys.
        Dim sGood As String = "Type=Exe;Image=;Text=ls;ToolTipText=;Command=/bin/ls;Argument=;"
        Dim cCommand As New ClsCommand
        Dim fSetData = Function(sFirst As String, sLast As String) cCommand.SetData(sFirst, sGood, sGood, sGood, sGood, sGood, sGood, sGood, sGood, sLast)

        ' An empty slot still counts as valid; a string that lacks Image, ToolTipText, Command and
        ' Argument makes SetData return False.
        Assert.True(fSetData(sGood, sGood))
        Assert.True(fSetData(sGood, ""))
        Assert.False(fSetData("Type=Exe;Text=ls", sGood))
    End Sub

    <Fact>
    Public Sub ACommandThatCannotStartIsReported()
        ' Command10 names a path that does not exist, so the failure to start it is logged with
        ' the command's name.
        m_cForm.TsBtnCommand10.PerformClick()

        Assert.Contains("/nonexistent/command の起動に失敗しました.", m_cForm.TxtMessage.Text)
    End Sub
End Class
