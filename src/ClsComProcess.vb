' Takes a snapshot of running process names when it is constructed, answers name lookups against
' that snapshot, and starts external commands in three ways. One way starts a program without
' waiting, one runs a command through the command interpreter and captures its standard output,
' and one runs a program directly and captures both output streams. Captured text is kept for
' pStdout and pStderr. A start failure fills the ClsCommon error fields and returns False.
Imports System.Runtime.InteropServices
Imports System.Diagnostics

Public Class ClsComProcess
Inherits ClsCommon
#Region "メンバ変数(private)"
''' <summary>
''' Filled once by the constructor and never refreshed, so processes started or ended later are not
''' reflected until a new instance is created.
''' </summary>
Private m_sProcessName As New List(Of String)
Private m_sStdout As String
Private m_sStderr As String

#End Region
#Region "プロパティ(public)"
Public ReadOnly Property pCount As Integer
Get
Return m_sProcessName.Count
End Get
End Property
Public ReadOnly Property pProcessName( iIndex as Integer ) As String
Get
Return m_sProcessName.Item(iIndex)
End Get
End Property
Public ReadOnly Property pStdout As String
Get
Return m_sStdout
End Get
End Property
Public ReadOnly Property pStderr As String
Get
Return m_sStderr
End Get
End Property

#End Region
#Region "メソッド(public)"
'=======================================
'[機能]コンストラクタ
'[引数]無し.
    'プロセスを取得.
'[戻値]無し
'=======================================
Public Sub New()
' Process.ProcessName carries no path or ".exe" extension, so a lookup must use a bare name such
' as "notepad".
Dim myProcess As Process() = Process.GetProcesses()
        For Each aProcess As Process In myProcess
            m_sProcessName.Add(aProcess.ProcessName)
Next
End Sub
'=======================================
'[機能]指定された名前のプロセスが存在するかどうか.
'[引数]sProcessName プロセス名.
    '[戻値]False： 見つからない. True： 見つかった.
'=======================================
Public Function ChkProcessName( sProcessName As String ) As Boolean
Dim iCount As Integer = 0
        For i As Integer = 0 To m_sProcessName.Count - 1
            ' Both sides are lowered, so "NOTEPAD" and "notepad" match. Any single match gives
            ' True, and duplicate instances only raise the count.
            If m_sProcessName.Item(i).ToLower() = sProcessName.ToLower() Then
	iCount = iCount + 1
            End If
Next
If iCount = 0 Then
Return False
Else
Return True
End If
End Function
'=======================================
'[機能]コマンドの起動
'[引数]
'　・[in]sCommand：起動するもの(コマンド、ファイルなど).
'　・[in]sArgument：引数.
'[戻値]True->成功、False->失敗.
'=======================================
    Public Function ApplicationCommandExec(ByVal sCommand As String, ByVal sArgument As String) As Boolean
        ' Starts the program and returns at once. No WaitForExit is called, and Close in Finally
        ' only releases this object's handle without ending the started process.
        Dim newProcess As New Process()
        newProcess.StartInfo = New ProcessStartInfo()
        newProcess.StartInfo.CreateNoWindow = True
        newProcess.StartInfo.RedirectStandardInput = False
        newProcess.StartInfo.RedirectStandardOutput = False
        newProcess.StartInfo.RedirectStandardError = False
        ' With UseShellExecute off, sCommand must name an executable file rather than a document
        ' opened through its file association.
        newProcess.StartInfo.UseShellExecute = False
        newProcess.StartInfo.ErrorDialog = False
        newProcess.StartInfo.FileName = sCommand
        newProcess.StartInfo.Arguments = sArgument
        Try
            newProcess.Start()
            ' These are cleared only after a successful start, so after a failed start they keep
            ' whatever an earlier call captured.
            m_sStdout = ""
            m_sStderr = ""
        Catch ex As Exception
            m_sErrorMessage = "エラーが発生しました."
            m_sErrorDetail = String.Format("{0} の起動に失敗しました.", sCommand)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.NothingLv
            Return False
        Finally
            newProcess.Close()
            newProcess.Dispose()
        End Try
        ' True means the process started. The error fields are not cleared on this path, so they
        ' can still hold text from an earlier failure.
        Return True
    End Function
    '=======================================
    'コマンドの起動(コマンドプロンプト上).
    '[引数]
    '　・[in]sCommand：起動するもの(コマンド、ファイルなど).
    '　・[in]sArgument：引数.
    '[戻値]True->成功、False->失敗.
    '=======================================
    Public Function InsideCommandExec(ByVal sCommand As String, ByVal sArgument As String) As Boolean
        Dim newProcess As New Process()
        newProcess.StartInfo = New ProcessStartInfo()
        newProcess.StartInfo.CreateNoWindow = True
        newProcess.StartInfo.RedirectStandardInput = False
        newProcess.StartInfo.RedirectStandardOutput = True
        newProcess.StartInfo.RedirectStandardError = False
        newProcess.StartInfo.UseShellExecute = False
        newProcess.StartInfo.ErrorDialog = False
        newProcess.StartInfo.FileName = Environment.GetEnvironmentVariable("ComSpec")
        ' For example "dir" and "/b" become "/c dir /b", so the interpreter runs the line and
        ' exits, which lets WaitForExit return.
        newProcess.StartInfo.Arguments = String.Format("/c {0} {1}", sCommand, sArgument)
        Try
            newProcess.Start()
            ' Output is read to the end before WaitForExit, so a command that fills the output
            ' pipe cannot stall waiting for a reader. Standard error is not redirected here, so
            ' m_sStderr stays empty.
            m_sStdout = newProcess.StandardOutput.ReadToEnd()
            m_sStderr = ""
            newProcess.WaitForExit()
        Catch ex As Exception
            m_sErrorMessage = "エラーが発生しました."
            m_sErrorDetail = String.Format("{0} の起動に失敗しました.", sCommand)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.NothingLv
            Return False
        Finally
            newProcess.Close()
            newProcess.Dispose()
        End Try
        ' The exit code is not inspected, so True only means the command started and finished.
        Return True
    End Function
    '=======================================
    'コマンドの起動(外部コマンドプロンプト上).
    '[引数]
    '　・[in]sCommand：起動するもの(コマンド、ファイルなど).
    '　・[in]sArgument：引数.
    '[戻値]True->成功、False->失敗.
    '=======================================
    Public Function OutsideCommandExec(ByVal sCommand As String, ByVal sArgument As String) As Boolean
        Dim newProcess As New Process()
        newProcess.StartInfo = New ProcessStartInfo()
        newProcess.StartInfo.CreateNoWindow = True
        newProcess.StartInfo.RedirectStandardInput = False
        newProcess.StartInfo.RedirectStandardOutput = True
        newProcess.StartInfo.RedirectStandardError = True
        newProcess.StartInfo.UseShellExecute = False
        newProcess.StartInfo.ErrorDialog = False
        ' Unlike InsideCommandExec, sCommand is started directly rather than through the command
        ' interpreter.
        newProcess.StartInfo.FileName = sCommand
        newProcess.StartInfo.Arguments = sArgument
        Try
            newProcess.Start()
            ' Standard error is read while standard output is, so a command that fills standard
            ' error first cannot block on it.
            Dim tStderr As System.Threading.Tasks.Task(Of String) = newProcess.StandardError.ReadToEndAsync()
            m_sStdout = newProcess.StandardOutput.ReadToEnd()
            m_sStderr = tStderr.Result
            newProcess.StartInfo.WorkingDirectory = String.Format("{0}\", Environment.GetEnvironmentVariable("SystemDrive"))
            newProcess.WaitForExit()
        Catch ex As Exception
            m_sErrorMessage = "エラーが発生しました."
            m_sErrorDetail = String.Format("{0} の起動に失敗しました.", sCommand)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.NothingLv
            Return False
        Finally
            newProcess.Close()
            newProcess.Dispose()
        End Try
        Return True
    End Function
#End Region

End Class
