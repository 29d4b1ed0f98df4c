' Holds one pending message in shared fields (two message parts, a detail text, an exception text
' and a level) and, when Output is called, sends it to up to four places: a log TextBox, a daily
' log file, a StatusStrip label and a MessageBox. SetLogFileName, SetLogTextBox and SetStatusStrip
' each turn their output's switch on or off from what they receive, so they should run before
' SetInitMessage, which reads those switches to write the start banner. Output clears the message
' fields and resets the level after every call, so text and level must be set again before each
' Output. The StatusStrip helpers also drive a progress bar, and they find strip items by fixed
' key names.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' Each instance keeps its own outputs, switches and pending message, so text set on one instance
''' never reaches another instance's TextBox, file or strip.
''' </summary>
Public Class ClsMessage

    ''' <summary>
    ''' Banner used by SetInitMessage when it is called with an empty string; nothing changes it
    ''' after construction.
    ''' </summary>
    Private ReadOnly m_sInitMessage As String = "- Message Control Program Version 1.0.3 -"
    ''' <summary>
    ''' Holds the banner chosen by SetInitMessage and stays empty until that method runs, so
    ''' pInitMessage returns an empty string before then.
    ''' </summary>
    Private m_sInitUserMessage As String = ""

    ''' <summary>
    ''' Full path of the day's log file as built by SetLogFileName; an empty value means file
    ''' logging is off, and putLogFile empties it after a failed write.
    ''' </summary>
    Private m_sLogFileName As String
    ''' <summary>
    ''' TextBox supplied by the application; it is only written while m_bSwMessageToTextBox is True.
    ''' </summary>
    Private m_oLogTextBox As TextBox

    'OutputMain()にセットする情報[ HEAD(1)::目.Code(3)<Postfix>,Body ]
    Private m_sMessage1st As String = ""
    Private m_sMessage2nd As String = ""
    ''' <summary>
    ''' Detail and exception texts go out as separate lines after the main message in the log file
    ''' and, when m_bSwDetailToTextBox is set, in the TextBox; they never reach the MessageBox or
    ''' the StatusStrip.
    ''' </summary>
    Private m_sDetail As String = ""
    Private m_sException As String = ""
    ''' <summary>
    ''' NothingLv is the value Output restores after every call; calling Output again with it still
    ''' set and with no detail or exception turns the message into the internal-error notice built
    ''' in Output.
    ''' </summary>
    Private m_eLevel As eErrorLevel = eErrorLevel.NothingLv
    '各種切り替えSW
    Private m_bSwMessageToMsgBox As Boolean = True
    ''' <summary>
    ''' SetLogFileName also sets this from whether it built a path, and putLogFile clears it when a
    ''' write fails.
    ''' </summary>
    Private m_bSwMessageToLogFile As Boolean = False
    ''' <summary>
    ''' SetLogTextBox overwrites this from whether a TextBox was given.
    ''' </summary>
    Private m_bSwMessageToTextBox As Boolean = False
    ''' <summary>
    ''' When True, putLogText adds the detail and exception lines under each message it appends.
    ''' </summary>
    Private m_bSwDetailToTextBox As Boolean = False
    Private m_oStatusStrip As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' SetStatusStrip overwrites this; the progress-bar, refresh and clear helpers do not check it
    ''' and use m_oStatusStrip directly.
    ''' </summary>
    Private m_bSwStatusStrip As Boolean = False
    ''' <summary>
    ''' When False the label text is always black, whatever the level.
    ''' </summary>
    Private m_bSwColorToStatusStrip As Boolean = False

#Region "変数の動作"
    ''' <summary>
    ''' Returns the banner chosen by SetInitMessage, not the built-in default, and is empty until
    ''' SetInitMessage has been called.
    ''' </summary>
    Public ReadOnly Property pInitMessage() As String
        Get
            Return m_sInitUserMessage
        End Get
    End Property

    ''' <summary>
    ''' The message is kept in two parts that every output joins with nothing between them, so a
    ''' caller can set the second part on its own to extend the first.
    ''' </summary>
    Public Property pErrorMessage1st() As String
        Set(ByVal value As String)
            m_sMessage1st = value
        End Set
        Get
            Return m_sMessage1st
        End Get
    End Property
    Public Property pErrorMessage2nd() As String
        Set(ByVal value As String)
            m_sMessage2nd = value
        End Set
        Get
            Return m_sMessage2nd
        End Get
    End Property
    ''' <summary>
    ''' Setting this replaces the whole message: the first part takes the value and the second part
    ''' is emptied; reading returns both parts joined.
    ''' </summary>
    Public Property pErrorMessage() As String
        Set(ByVal value As String)
            m_sMessage1st = value
            m_sMessage2nd = ""
        End Set
        Get
            Return m_sMessage1st & m_sMessage2nd
        End Get
    End Property
    Public Property pErrorDetail() As String
        Set(ByVal value As String)
            m_sDetail = value
        End Set
        Get
            Return m_sDetail
        End Get
    End Property
    ''' <summary>
    ''' Plain text rather than an Exception object; whatever string is set here is written as the
    ''' exception line.
    ''' </summary>
    Public Property pErrorException() As String
        Set(ByVal value As String)
            m_sException = value
        End Set
        Get
            Return m_sException
        End Get
    End Property
    ''' <summary>
    ''' The level decides which outputs fire and how the MessageBox and the status label look; the
    ''' per-level rules are in Output and the put methods.
    ''' </summary>
    Public Property pErrorLevel() As eErrorLevel
        Set(ByVal value As eErrorLevel)
            m_eLevel = value
        End Set
        Get
            Return m_eLevel
        End Get
    End Property
    Public Property pSwMessageToMsgBox() As Boolean
        Set(ByVal value As Boolean)
            m_bSwMessageToMsgBox = value
        End Set
        Get
            Return m_bSwMessageToMsgBox
        End Get
    End Property
    ''' <summary>
    ''' Turning this on only works after SetLogFileName has built a path; with an empty path the
    ''' StreamWriter constructor throws and putLogFile switches logging back off.
    ''' </summary>
    Public Property pSwMessageToLogFile() As Boolean
        Set(ByVal value As Boolean)
            m_bSwMessageToLogFile = value
        End Set
        Get
            Return m_bSwMessageToLogFile
        End Get
    End Property
    Public Property pSwMessageToTextBox() As Boolean
        Set(ByVal value As Boolean)
            m_bSwMessageToTextBox = value
        End Set
        Get
            Return m_bSwMessageToTextBox
        End Get
    End Property
    Public Property pSwDetailToTextBox() As Boolean
        Set(ByVal value As Boolean)
            m_bSwDetailToTextBox = value
        End Set
        Get
            Return m_bSwDetailToTextBox
        End Get
    End Property
    Public Property pSwStatusStrip() As Boolean
        Set(ByVal value As Boolean)
            m_bSwStatusStrip = value
        End Set
        Get
            Return m_bSwStatusStrip
        End Get
    End Property
    Public Property pSwColorToStatusStrip() As Boolean
        Set(ByVal value As Boolean)
            m_bSwColorToStatusStrip = value
        End Set
        Get
            Return m_bSwColorToStatusStrip
        End Get
    End Property
#End Region

#Region "汎用Setメソッド"
    ''' <summary>
    ''' Applies the same defaults as the field initializers: MessageBox output on, every other
    ''' output off, and no log path, TextBox or StatusStrip attached.
    ''' </summary>
    Public Sub New()

        m_sLogFileName = ""
        m_oLogTextBox = Nothing
        m_oStatusStrip = Nothing

        m_bSwMessageToMsgBox = True
        m_bSwMessageToLogFile = False
        m_bSwMessageToTextBox = False
        m_bSwDetailToTextBox = False
        m_bSwStatusStrip = False
        m_bSwColorToStatusStrip = False

    End Sub
#End Region

#Region "LogファイルのPath設定"


    '*Public Sub検証完 2008/09/05
    ''' <summary>
    ''' Log出力するファイルの保存PATHを設定する。
    ''' </summary>
    ''' <remarks>
    ''' 出力フォルダーは、上位フォルダー(../log)を取得する。フォルダーが存在しない時は作成する。
    ''' 万が一、フォルダーの作成に失敗した場合は、log出力OFFとする。
    ''' 出力するファイル名は、PG起動日時[yyyyMMdd.log]とする。
    ''' 上記Pathをm_sLogFileNameに設定する。
    ''' <para>FMT:LLL....</para>
    ''' <para>LEN:</para>
    ''' <para>STR:任意文字列</para>
    ''' <para>VAL:</para>
    ''' <para>RNG:</para>
    ''' <para>DEF:NOTHING</para>
    ''' <para>BNK:NA</para>
    ''' </remarks>
    ''' <history>
    ''' V1.00 2006/07/06 新規作成
    ''' </history>
    Public Sub SetLogFileName()
        ' Without an argument, log files older than 30 days before today are pruned.
        SetLogFileName(-30)
    End Sub
    ''' <summary>
    ''' Builds the path of today's log file, switches file logging on or off from it, then prunes
    ''' old files in the same folder through LogFileDelete. The file name is fixed at this call, so
    ''' a run that passes midnight keeps writing to the earlier day's file until this method is
    ''' called again.
    ''' </summary>
    Public Sub SetLogFileName(ByVal iAddDay As Integer)

        Dim sDirPathUp As String
        Dim sDirPath As String

        '////////// MODEからFULLPATHへの変更//////////////
        '上位PATH[../log]を作成する。
        sDirPathUp = String.Format("{0}\log", Path.GetDirectoryName _
                  (Assembly.GetExecutingAssembly.Location))
        '上位PATH[../Log/20080101.log]を作成する。
        sDirPath = String.Format("{0}\log\{1}.log", Application.StartupPath, Now.ToString("yyyyMMdd"))
        '/////////////////////////////////////////////////

        ' ログファイル用フォルダを確認する。
        '  ¥log が存在しなければ作成する。
        If Not Directory.Exists(sDirPathUp) Then
            ' If the folder cannot be created the path is emptied, so the checks below turn file
            ' logging off and the program carries on without it instead of failing on each later
            ' write.
            Try
                ' ログフォルダを作成する。
                Directory.CreateDirectory(sDirPathUp)
            Catch ex As Exception
                sDirPath = ""
            End Try
        End If
        ' Any non-empty path turns logging on here, overriding an earlier pSwMessageToLogFile =
        ' False.
        m_sLogFileName = sDirPath

        '生成したFILEPATHを確認する
        If m_sLogFileName = "" Then
            m_bSwMessageToLogFile = False
        Else
            m_bSwMessageToLogFile = True
        End If

        'PATH生成と同時にバックアップ
        LogFileDelete(iAddDay)

        Return
    End Sub

    '*Public Sub検証完 2008/09/05
    ''' <summary>
    ''' Log出力するTextBoxを設定する。
    ''' </summary>
    ''' <remarks>
    ''' アプリが用意したTextBoxオブジェクトを設定する。
    ''' <para>FMT:LLL....</para>
    ''' <para>LEN:</para>
    ''' <para>STR:任意文字列</para>
    ''' <para>VAL:</para>
    ''' <para>RNG:</para>
    ''' <para>DEF:NOTHING</para>
    ''' <para>BNK:NA</para>
    ''' </remarks>
    ''' <history>
    ''' V1.00 2006/07/06 新規作成
    ''' </history>
    Public Sub SetLogTextBox(ByVal oLogTextBox As TextBox)
        ' Passing Nothing detaches the box and turns TextBox output off; a real box turns it on,
        ' overriding any earlier pSwMessageToTextBox value.
        m_oLogTextBox = oLogTextBox

        If m_oLogTextBox Is Nothing Then
            m_bSwMessageToTextBox = False
        Else
            m_bSwMessageToTextBox = True
        End If
        Return
    End Sub

    ''' <summary>
    ''' Log出力するStatusStripを設定する。
    ''' </summary>
    ''' <remarks>
    ''' アプリが用意したStatusStripオブジェクトを設定する。
    ''' StatusStripによる表示は行わない場合は、Nothingを設定する。
    ''' </remarks>
    Public Sub SetStatusStrip(ByVal oStatusStrip As System.Windows.Forms.StatusStrip)
        ' Passing Nothing detaches the strip and turns status output off; a real strip turns it
        ' on.
        m_oStatusStrip = oStatusStrip

        If m_oStatusStrip Is Nothing Then
            m_bSwStatusStrip = False
        Else
            m_bSwStatusStrip = True
        End If
    End Sub

    '*Public Sub検証完 2008/09/05
    ''' <summary>
    ''' LogStartMessage(初期メッセージを使用する場合に呼び出す。
    ''' </summary>
    ''' <remarks>
    ''' 初期メッセージをTextBoxに表示し、StatusStripの表示を消去する。
    ''' Log生成を行う場合は、LOG出力を行う。
    ''' <para>FMT:LLL....</para>
    ''' <para>LEN:</para>
    ''' <para>STR:任意文字列</para>
    ''' <para>VAL:</para>
    ''' <para>RNG:</para>
    ''' <para>DEF:NOTHING</para>
    ''' <para>BNK:NA</para>
    ''' </remarks>
    ''' <history>
    ''' V1.00 2006/07/24 新規作成
    ''' </history>
    Public Sub SetInitMessage(Optional ByVal sInitMessage As String = "")

        '初期メッセージのセット(ユーザメッセージがあればTextboxにセット)
        If sInitMessage = "" Then
            ' An empty argument falls back to the built-in banner.
            m_sInitUserMessage = m_sInitMessage
        Else
            m_sInitUserMessage = sInitMessage
        End If

        'ログファイルにスタートメッセージ設定
        If m_bSwMessageToLogFile = False Then
        Else
            ' Sends the banner through Output as a FileLv message, which reaches the log file
            ' only: putLogText skips FileLv, the MessageBox step returns OK without a dialog and
            ' the status label keeps its text. Output clears these fields again afterwards.
            m_eLevel = ClsMessage.eErrorLevel.FileLv
            m_sMessage1st = m_sInitUserMessage
            m_sMessage2nd = ""
            m_sDetail = ""
            m_sException = ""
            Call Output()
        End If

        'ログTextBoxにスタートメッセージ設定
        If m_bSwMessageToTextBox = False Then
        Else
            ' Replaces rather than appends, so any earlier TextBox content is dropped; putLogText
            ' then appends later messages below this banner line.
            m_oLogTextBox.Text = m_sInitUserMessage
        End If

        'ログStatusStripの内容を消す
        If m_bSwStatusStrip = False Then
        Else
            If m_bSwStatusStrip = False Then Exit Sub

            Dim SLblMessage As ToolStripStatusLabel

            ' The strip must hold a ToolStripStatusLabel keyed SLblMessage; StatusStripClear and
            ' putLogStatusStrip use the same key.
            SLblMessage = CType(m_oStatusStrip.Items("SLblMessage"), System.Windows.Forms.ToolStripStatusLabel)

            ' Both text and icon are cleared so the label starts empty.
            SLblMessage.Text = ""
            SLblMessage.Image = Nothing
        End If

    End Sub

#End Region

#Region "StatusStripの設定"

    '*Public Sub検証完 2008/09/05
    ''' <summary>
    ''' StatusStripの再表示を行う。
    ''' </summary>
    ''' <remarks>
    ''' アプリが用意したStatusStripオブジェクトを使用して、再表示を行う。
    ''' <para>FMT:LLL....</para>
    ''' <para>LEN:</para>
    ''' <para>STR:任意文字列</para>
    ''' <para>VAL:</para>
    ''' <para>RNG:</para>
    ''' <para>DEF:NOTHING</para>
    ''' <para>BNK:NA</para>
    ''' </remarks>
    ''' <history>
    ''' V4.00 2011/10/01 新規作成
    ''' </history>
    Public Sub StatusStripRefresh()
        ' Uses the strip given to SetStatusStrip without checking m_bSwStatusStrip, so a strip
        ' must be attached before this is called.
        m_oStatusStrip.Refresh()
    End Sub

    '*Public Sub検証完 2008/09/05
    ''' <summary>
    ''' StatusStripのプログレスバー表示を開始する。
    ''' </summary>
    ''' <remarks>
    ''' アプリが用意したStatusStripオブジェクトのプログレスバーに最小値、最大値を設定して表示する。
    ''' <para>FMT:LLL....</para>
    ''' <para>LEN:</para>
    ''' <para>STR:任意文字列</para>
    ''' <para>VAL:</para>
    ''' <para>RNG:</para>
    ''' <para>DEF:NOTHING</para>
    ''' <para>BNK:NA</para>
    ''' </remarks>
    ''' <history>
    ''' V4.00 2011/10/01 新規作成
    ''' </history>
    Public Sub ProgressBarStart(ByVal iMinimum As Integer, ByVal iMaximum As Integer)

        Dim SProDgvFileLoop As ToolStripProgressBar

        ' The bar is found by the fixed key SProDgvFileLoop, which the attached strip must
        ' contain; ProgressBarSetValue and ProgressBarEnd look it up under the same key.
        SProDgvFileLoop = CType(m_oStatusStrip.Items("SProDgvFileLoop"), System.Windows.Forms.ToolStripProgressBar)

        ' Values later passed to ProgressBarSetValue must lie between these two bounds, because
        ' ToolStripProgressBar.Value throws ArgumentOutOfRangeException outside them.
        SProDgvFileLoop.Minimum = iMinimum  ' 最小値
        SProDgvFileLoop.Maximum = iMaximum  ' 最大値
        SProDgvFileLoop.Visible = True

    End Sub
    ''' <summary>
    ''' Moves the bar and refreshes the strip at once, so the change is painted straight away
    ''' instead of waiting for the next paint cycle.
    ''' </summary>
    Public Sub ProgressBarSetValue(ByVal iValue As Integer)

        Dim SProDgvFileLoop As ToolStripProgressBar

        SProDgvFileLoop = CType(m_oStatusStrip.Items("SProDgvFileLoop"), System.Windows.Forms.ToolStripProgressBar)

        SProDgvFileLoop.Value = iValue

        m_oStatusStrip.Refresh()

    End Sub
    Public Sub ProgressBarEnd()

        Dim SProDgvFileLoop As ToolStripProgressBar

        SProDgvFileLoop = CType(m_oStatusStrip.Items("SProDgvFileLoop"), System.Windows.Forms.ToolStripProgressBar)

        ' Resetting to Minimum before hiding means the next ProgressBarStart, which does not set
        ' Value, shows the bar from its lowest position.
        SProDgvFileLoop.Value = SProDgvFileLoop.Minimum ' 最小値
        SProDgvFileLoop.Visible = False

        m_oStatusStrip.Refresh()

    End Sub

    '*Public Sub検証完 2008/09/05
    ''' <summary>
    ''' Log出力するStatusStrip表示消去を行う。
    ''' </summary>
    ''' <remarks>
    ''' アプリが用意したStatusStripオブジェクトを使用して、消去を行う。
    ''' <para>FMT:LLL....</para>
    ''' <para>LEN:</para>
    ''' <para>STR:任意文字列</para>
    ''' <para>VAL:</para>
    ''' <para>RNG:</para>
    ''' <para>DEF:NOTHING</para>
    ''' <para>BNK:NA</para>
    ''' </remarks>
    ''' <history>
    ''' V4.00 2011/10/01 新規作成
    ''' </history>
    Public Sub StatusStripClear()

        Dim SLblMessage As ToolStripStatusLabel

        ' Only the label's icon and text are cleared; the text colour set by putLogStatusStrip
        ' stays until the next message.
        SLblMessage = CType(m_oStatusStrip.Items("SLblMessage"), System.Windows.Forms.ToolStripStatusLabel)

        SLblMessage.Image = Nothing
        SLblMessage.Text = ""

        Return
    End Sub
#End Region

#Region "メッセージ基本部 "


    ''' <summary>
    ''' Each value is the character code of one character, so Chr(CInt(level)) turns it back into
    ''' the one-character tag that begins lines in the log file and TextBox; WarningLv, for example,
    ''' gives W.
    ''' </summary>
    Public Enum eErrorLevel As Integer
        NothingLv = Asc("N")        '0:完
        ErrorLv = Asc("E")          '1:完
        NoActionLv = Asc("A")       '2:完  原因不明、異常が発生したので中止してください
        WarningLv = Asc("W")        '3:完
        SeriousLv = Asc("S")        '4:完
        MinorLv = Asc("M")          '5:完
        CriticalLv = Asc("C")       '6:完
        SuccessLv = Asc("O")        '7:完
        InformationLv = Asc("I")    '8:完
        LogLv = Asc("L")            '9:完
        TextLv = Asc("T")           ' A:完
        ''' <summary>
        ''' The only tag that is not a letter, so banner lines written by SetInitMessage start with
        ''' a dash in the file.
        ''' </summary>
        FileLv = Asc("-")           ' -:完
        MessageOnly = Asc("G")      '10:完
        MessageText = Asc("X")      ' X:完
        QuestionLv = Asc("Q")       '11:完
    End Enum

    ''' <summary>
    ''' メッセージ表示するメインメソッド
    ''' </summary>
    ''' <returns>DialogResult:メッセージボックスの表示ボタンによる結果</returns>
    ''' <remarks>
    ''' アプリ側でセットされたクラス変数により、メッセージの表示を行う。
    ''' <para>FMT:LLL....</para>
    ''' <para>LEN:</para>
    ''' <para>STR:任意文字列</para>
    ''' <para>VAL:</para>
    ''' <para>RNG:</para>
    ''' <para>DEF:NOTHING</para>
    ''' <para>BNK:ERROR</para>
    ''' </remarks>
    ''' <history>
    ''' V1.00 2006/07/24 新規作成
    ''' V2.00 2008/09/05 クラス名称の変更に伴い、メソッド変更
    ''' V2.01 2011/08/12 Messageの検証をしないように変更（最後にMessage出力に行くときにチェック）
    ''' </history>
    Public Function Output() As System.Windows.Forms.DialogResult

        ' The levels listed below pass through unchanged. Every other value, meaning NothingLv,
        ' ErrorLv, WarningLv, SeriousLv, CriticalLv or any number outside the enum, must carry a
        ' detail or exception text; without one the message is rewritten in Case Else.
        Select Case m_eLevel
            Case eErrorLevel.FileLv         ' -:ログファイル出力専用
            Case eErrorLevel.NoActionLv     ' A:操作は一切行うのではなく、原因を取り除いてメッセージボックスも全て閉じて最初からやり直してください。
            Case eErrorLevel.MessageOnly    '10:完
            Case eErrorLevel.InformationLv  ' I:完
            Case eErrorLevel.LogLv          ' L:完
            Case eErrorLevel.MinorLv        ' M:完
            Case eErrorLevel.SuccessLv      ' O:完
            Case eErrorLevel.QuestionLv     ' Q:完
            Case eErrorLevel.TextLv         ' T:完(ログTextBox出力専用)
            Case eErrorLevel.MessageText    ' X:完(ログMessagebox出力専用)
            Case Else
                ' 上記に定義された情報以外の時
                If m_sDetail = "" AndAlso m_sException = "" Then
                    ' The caller's text moves into the detail, a fixed notice naming the level
                    ' letter takes its place and the level drops to MinorLv; a WarningLv message
                    ' with no detail, for example, is logged as an M line followed by a detail
                    ' line holding the original text, and its box gets the internal-error title.
                    m_sDetail = m_sMessage1st & m_sMessage2nd
                    m_sMessage1st = String.Format _
                        ("メッセージの組み合わせが間違っています.<BR>プログラムを修正してください. [pLevel = {0}]", Chr(CInt(m_eLevel)))
                    m_sMessage2nd = ""
                    m_eLevel = eErrorLevel.MinorLv
                End If
        End Select

        '以下、二つのメッセージグループのいずれかのボタン判定を行う。
        'ログテキストボックス出力とログ画面出力は、OKボタンのみしかないので、戻り値は無し
        putLogText()
        putLogFile()
        putLogStatusStrip()
        ' The MessageBox step runs last, after the TextBox, file and status label are written,
        ' because MessageBox.Show blocks until the user closes it; its result is the only one
        ' returned.
        Dim dr As System.Windows.Forms.DialogResult = putMessageBox()

        'Message関係のみ値をClear
        m_sMessage1st = ""
        m_sMessage2nd = ""

        ' Detail, exception and level are reset along with the message so nothing from this call
        ' carries into the next; each caller must set text and level again before calling Output.
        m_sDetail = ""
        m_sException = ""
        m_eLevel = eErrorLevel.NothingLv

        ' Only QuestionLv can return Yes or No; every other level returns OK, either from an
        ' OK-only box or set directly when no box is shown.
        Return dr

    End Function

    ''' <summary>
    ''' メッセージボックスの表示を行う。
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' V1.00 2006/07/24 新規作成
    ''' V1.01 2006/09/01 OKボタンのみの場合、戻り値としてOKを戻すように変更
    ''' V2.00 2008/09/05 クラス名称の変更に伴い、メソッド変更
    ''' </history>
    Private Function putMessageBox() As System.Windows.Forms.DialogResult
        Dim sMessage As String
        Dim sTitle As String
        Dim eButton As System.Windows.Forms.MessageBoxButtons
        Dim eIcon As System.Windows.Forms.MessageBoxIcon
        Dim dr As System.Windows.Forms.DialogResult

        sMessage = m_sMessage1st & m_sMessage2nd
        ' <BR> is the line-break marker in message text; only here does it become a real newline,
        ' while the file and TextBox keep it as written and the status label drops it.
        sMessage = sMessage.Replace("<BR>", vbNewLine)

        ' Each OK-only level picks a title and icon and shows the box only while
        ' m_bSwMessageToMsgBox is True, otherwise returning OK as if the user had clicked it;
        ' LogLv, TextLv and FileLv never show a box.
        Select Case m_eLevel

            '
            ' OKボタン1つ
            '
            Case eErrorLevel.NothingLv
                sTitle = "エラー"
                eIcon = System.Windows.Forms.MessageBoxIcon.Error
                eButton = System.Windows.Forms.MessageBoxButtons.OK
                If m_bSwMessageToMsgBox = False Then
                    dr = System.Windows.Forms.DialogResult.OK
                Else
                    dr = System.Windows.Forms.MessageBox.Show _
                            (sMessage, sTitle, eButton, eIcon)
                End If
            Case eErrorLevel.ErrorLv
                sTitle = "エラー"
                eIcon = System.Windows.Forms.MessageBoxIcon.Error
                eButton = System.Windows.Forms.MessageBoxButtons.OK
                If m_bSwMessageToMsgBox = False Then
                    dr = System.Windows.Forms.DialogResult.OK
                Else
                    dr = System.Windows.Forms.MessageBox.Show _
                            (sMessage, sTitle, eButton, eIcon)
                End If
            Case eErrorLevel.NoActionLv                 ' 'A'(65)
                sTitle = "エラー"
                eIcon = System.Windows.Forms.MessageBoxIcon.Error
                eButton = System.Windows.Forms.MessageBoxButtons.OK
                If m_bSwMessageToMsgBox = False Then
                    dr = System.Windows.Forms.DialogResult.OK
                Else
                    dr = System.Windows.Forms.MessageBox.Show _
                            (sMessage, sTitle, eButton, eIcon)
                End If
            Case eErrorLevel.WarningLv                  ' 'W'(87)
                sTitle = "警告"
                eIcon = System.Windows.Forms.MessageBoxIcon.Exclamation
                eButton = System.Windows.Forms.MessageBoxButtons.OK
                If m_bSwMessageToMsgBox = False Then
                    dr = System.Windows.Forms.DialogResult.OK
                Else
                    dr = System.Windows.Forms.MessageBox.Show _
                            (sMessage, sTitle, eButton, eIcon)
                End If
            Case eErrorLevel.SeriousLv                  ' 'S'(83)
                sTitle = "警告"
                eIcon = System.Windows.Forms.MessageBoxIcon.Exclamation
                eButton = System.Windows.Forms.MessageBoxButtons.OK
                If m_bSwMessageToMsgBox = False Then
                    dr = System.Windows.Forms.DialogResult.OK
                Else
                    dr = System.Windows.Forms.MessageBox.Show _
                            (sMessage, sTitle, eButton, eIcon)
                End If
            Case eErrorLevel.MinorLv                    ' 'M'(77)
                sTitle = "内部エラー"
                eIcon = System.Windows.Forms.MessageBoxIcon.Error
                eButton = System.Windows.Forms.MessageBoxButtons.OK
                If m_bSwMessageToMsgBox = False Then
                    dr = System.Windows.Forms.DialogResult.OK
                Else
                    dr = System.Windows.Forms.MessageBox.Show _
                            (sMessage, sTitle, eButton, eIcon)
                End If
            Case eErrorLevel.CriticalLv                 ' 'C'(67)
                sTitle = "重大なエラー"
                eIcon = System.Windows.Forms.MessageBoxIcon.Error
                eButton = System.Windows.Forms.MessageBoxButtons.OK
                If m_bSwMessageToMsgBox = False Then
                    dr = System.Windows.Forms.DialogResult.OK
                Else
                    dr = System.Windows.Forms.MessageBox.Show _
                            (sMessage, sTitle, eButton, eIcon)
                End If
            Case eErrorLevel.SuccessLv                  ' 'O'(79)
                sTitle = "情報"
                eIcon = System.Windows.Forms.MessageBoxIcon.Information
                eButton = System.Windows.Forms.MessageBoxButtons.OK
                If m_bSwMessageToMsgBox = False Then
                    dr = System.Windows.Forms.DialogResult.OK
                Else
                    dr = System.Windows.Forms.MessageBox.Show _
                            (sMessage, sTitle, eButton, eIcon)
                End If
            Case eErrorLevel.InformationLv              ' 'I'(73)
                sTitle = "情報"
                eIcon = System.Windows.Forms.MessageBoxIcon.Information
                eButton = System.Windows.Forms.MessageBoxButtons.OK
                If m_bSwMessageToMsgBox = False Then
                    dr = System.Windows.Forms.DialogResult.OK
                Else
                    dr = System.Windows.Forms.MessageBox.Show _
                            (sMessage, sTitle, eButton, eIcon)
                End If
            Case eErrorLevel.LogLv                      ' 'L'(76)
                dr = System.Windows.Forms.DialogResult.OK
            Case eErrorLevel.TextLv                     ' 'T'(84)
                dr = System.Windows.Forms.DialogResult.OK
            Case eErrorLevel.FileLv                     ' '-'(45)
                dr = System.Windows.Forms.DialogResult.OK
            Case eErrorLevel.MessageOnly, eErrorLevel.MessageText
                sTitle = "情報"
                eIcon = System.Windows.Forms.MessageBoxIcon.None
                eButton = System.Windows.Forms.MessageBoxButtons.OK
                If m_bSwMessageToMsgBox = False Then
                    dr = System.Windows.Forms.DialogResult.OK
                Else
                    dr = System.Windows.Forms.MessageBox.Show _
                            (sMessage, sTitle, eButton, eIcon)
                End If

                '
                ' はいボタン、いいえボタンの2つ
                ' (デフォルトボタン:いいえボタン)
                '
            Case eErrorLevel.QuestionLv                 ' 'Q'(81)
                ' QuestionLv does not look at m_bSwMessageToMsgBox and always shows its box, with
                ' No as the default button, so pressing Enter answers No.
                sTitle = "確認"
                eButton = System.Windows.Forms.MessageBoxButtons.YesNo
                eIcon = System.Windows.Forms.MessageBoxIcon.Question
                dr = System.Windows.Forms.MessageBox.Show _
                            (sMessage, sTitle, eButton, eIcon, System.Windows.Forms.MessageBoxDefaultButton.Button2)

            ' Reached only by values outside the enum, since each defined level has its own case
            ' above; Output has already turned such a value into MinorLv when no detail or
            ' exception was set.
            Case Else
                sTitle = "エラー"
                eIcon = System.Windows.Forms.MessageBoxIcon.None
                eButton = System.Windows.Forms.MessageBoxButtons.OK
                If m_bSwMessageToMsgBox = False Then
                    dr = System.Windows.Forms.DialogResult.OK
                Else
                    dr = System.Windows.Forms.MessageBox.Show _
                            (sMessage, sTitle, eButton, eIcon)
                End If

        End Select

        Return dr
    End Function

    ''' <summary>
    ''' ログファイルの出力を行う。
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' V1.00 2006/07/06 新規作成
    ''' V1.01 2006/12/11 作成者ミス
    ''' V2.00 2008/09/05 クラス名称の変更に伴い、メソッド変更
    ''' V2.01 2011/10/01 FromatCaseDailyLogメソッドの作成 m_bSwMessageToLogFileが
    '''                      Falseの場合戻るようにする
    ''' </history>
    Private Sub putLogFile()

        If m_bSwMessageToLogFile = False Then
            Return
        End If

        ' A, G, I, Q, T and X are never written to the file; every other level, NothingLv and
        ' undefined values included, is.
        Select Case m_eLevel
            Case eErrorLevel.NoActionLv, eErrorLevel.MessageOnly, eErrorLevel.InformationLv, _
                 eErrorLevel.QuestionLv, eErrorLevel.TextLv, eErrorLevel.MessageText     ' A, G, I, Q, T, X
                Return
        End Select

        Dim message As String
        Dim messageDetail As String
        Dim messageException As String

        ' 日付と区切り文字の生成
        Dim strDate As String = Now.ToString("yyyy/MM/dd HH:mm:ss")

        Dim objStreamWriter As StreamWriter = Nothing        ' StreamWriter変数の宣言

        ' The first line is the level letter joined directly to the timestamp, then a colon and
        ' the message; a WarningLv message Disk low becomes W, the yyyy/MM/dd HH:mm:ss stamp, then
        ' :Disk low.
        message = String.Format("{0}{1}:{2}", Chr(CInt(m_eLevel)), strDate, m_sMessage1st & m_sMessage2nd)
        messageDetail = chgFormatDetail()
        messageException = chgFormatException()

        Try

            ' Opens in append mode with the system default encoding and closes after every
            ' message, so the file is not held open between calls.
            objStreamWriter = New StreamWriter(m_sLogFileName, True, System.Text.Encoding.Default)
            objStreamWriter.WriteLine(message)
            If messageDetail <> "" Then
                objStreamWriter.WriteLine(messageDetail)
            End If
            If messageException <> "" Then
                objStreamWriter.WriteLine(messageException)
            End If

        Catch ex As Exception
            m_sLogFileName = ""         ' 書き込みに失敗したらPATHをクリアして、以降ログ出力を行わない
            ' With the path emptied, LogFileShow also returns without opening anything.
            m_bSwMessageToLogFile = False
        Finally
            If objStreamWriter IsNot Nothing Then

                ' Closing in Finally releases the file even when one of the WriteLine calls
                ' throws.
                objStreamWriter.Close()                              ' StreamWriter変数のクローズ
            End If
        End Try

        Return

    End Sub
    ''' <summary>
    ''' An empty result tells putLogFile to skip the detail line; otherwise the text gets a star and
    ''' a padded &lt;Detail&gt; tag.
    ''' </summary>
    Private Function chgFormatDetail() As String

        Dim sReturn As String = ""

        If m_sDetail = "" Then
            sReturn = ""
        Else
            sReturn = String.Format("{0}{1}:{2}", _
                                    "*", "           <Detail>", m_sDetail)
        End If

        Return sReturn

    End Function
    ''' <summary>
    ''' Same shape as chgFormatDetail with an &lt;Exception&gt; tag; both padded tags are 19
    ''' characters long, so the colon after each lands at the same column.
    ''' </summary>
    Private Function chgFormatException() As String

        Dim sReturn As String = ""
        If m_sException = "" Then
            sReturn = ""
        Else
            sReturn = String.Format("{0}{1}:{2}", _
                                    "*", "        <Exception>", m_sException)
        End If

        Return sReturn

    End Function

    ''' <summary>
    ''' LogTextBoxの表示を行う。
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' V1.00 2006/07/06 新規作成
    ''' V2.00 2008/09/05 クラス名称の変更に伴い、メソッド変更
    ''' V2.01 2011/08/12 Messageの検証をしないように変更（最後にMessage出力に行くときにチェック）
    ''' </history>
    Private Sub putLogText()

        If m_bSwMessageToTextBox = False Then
            Return
        End If

        Dim message As String
        Dim messageDetail As String
        Dim messageException As String

        ' FileLv, MessageOnly and QuestionLv are never shown in the TextBox; every other level,
        ' LogLv and TextLv included, is appended.
        Select Case m_eLevel
            Case eErrorLevel.FileLv
            Case eErrorLevel.MessageOnly
            Case eErrorLevel.QuestionLv
            Case Else
                message = String.Format("{0}:{1}", Chr(CInt(m_eLevel)) _
                                                 , m_sMessage1st & m_sMessage2nd)
                ' The newline is put before each entry, so entries follow the banner line set by
                ' SetInitMessage without leaving an empty last line.
                m_oLogTextBox.AppendText(String.Format("{0}{1}", vbCrLf, message))

                If m_bSwDetailToTextBox = True Then
                    'Detail出力
                    If m_sDetail <> "" Then
                        messageDetail = _
                            String.Format("{0}:{1}", "*", m_sDetail)
                        m_oLogTextBox.AppendText(String.Format("{0}{1}", vbCrLf, messageDetail))
                    End If


                    'Exception出力
                    If m_sException <> "" Then
                        ' Exception lines are tagged with x and detail lines with a star here,
                        ' while the file tags both with a star.
                        messageException = _
                            String.Format("{0}:{1}", "x", m_sException)
                        m_oLogTextBox.AppendText(String.Format("{0}{1}", vbCrLf, messageException))
                    End If
                End If

        End Select

        Return

    End Sub

    ''' <summary>
    ''' LogStatusStripの文字列挿入を行う。
    ''' </summary>
    ''' <history>
    ''' V1.00 2010/09/21 新規作成
    ''' V2.00 2011/08/12 Messageの検証をしないように変更（最後にMessage出力に行くときにチェック）
    ''' </history>
    Private Sub putLogStatusStrip()

        If m_bSwStatusStrip = False Then
            Return
        End If

        Dim SLblMessage As ToolStripStatusLabel
        Dim CSBtnMessage As ToolStripSplitButton
        Dim lColor As Color
        ' The strip must contain a ToolStripStatusLabel keyed SLblMessage.
        SLblMessage = CType(m_oStatusStrip.Items("SLblMessage"), System.Windows.Forms.ToolStripStatusLabel)
        CSBtnMessage = Nothing  '初期化
        Dim strImage As String = ""

        ' Picks the split button whose icon the label borrows: an empty name leaves the label text
        ' and icon as they are, and <Nothing> shows the text without an icon. ErrorLv shares the
        ' critical icon and MinorLv the serious one; NothingLv, LogLv, TextLv, FileLv and
        ' QuestionLv fall to the empty name.
        Select Case m_eLevel
            Case eErrorLevel.ErrorLv
                strImage = "SBtnCritical"
            Case eErrorLevel.NoActionLv
                strImage = "SBtnNoAction"
            Case eErrorLevel.WarningLv
                strImage = "SBtnWarning"
            Case eErrorLevel.SeriousLv
                strImage = "SBtnSerious"
            Case eErrorLevel.MinorLv
                strImage = "SBtnSerious"
            Case eErrorLevel.CriticalLv
                strImage = "SBtnCritical"
            Case eErrorLevel.SuccessLv
                strImage = "SBtnSuccess"
            Case eErrorLevel.InformationLv
                strImage = "SBtnInformation"
            Case eErrorLevel.MessageOnly
                strImage = "<Nothing>"
            Case eErrorLevel.MessageText
                strImage = "<Nothing>"
            Case Else
                '○Nothing○
                strImage = ""
        End Select

        'StatusStripに表示されている色と異なっていれば変更
        If SLblMessage.BackColor = SystemColors.Control Then

            ' Both branches give each level the same colour: pink for E and S, orange-red for A,
            ' orange for W, red for M and C, blue for I, and black for the rest.
            lColor = Color.Black
            Select Case m_eLevel
                Case eErrorLevel.NothingLv
                Case eErrorLevel.LogLv
                Case eErrorLevel.TextLv
                Case eErrorLevel.FileLv
                Case eErrorLevel.ErrorLv       ' 'E'
                    lColor = Color.DeepPink
                Case eErrorLevel.NoActionLv                 ' 'A'(65)
                    lColor = Color.OrangeRed
                Case eErrorLevel.WarningLv                  ' 'W'(87)
                    lColor = Color.Orange
                Case eErrorLevel.SeriousLv                  ' 'S'(83)
                    lColor = Color.DeepPink
                Case eErrorLevel.MinorLv                    ' 'M'(77)
                    lColor = Color.Red
                Case eErrorLevel.CriticalLv                 ' 'C'(67)        ' Red
                    lColor = Color.Red
                Case eErrorLevel.SuccessLv                  ' 'O'(79)
                    lColor = Color.Black
                Case eErrorLevel.InformationLv              ' 'I'(73)
                    lColor = Color.DodgerBlue
                Case eErrorLevel.MessageOnly
                Case eErrorLevel.MessageText

            End Select

        Else

            lColor = Color.Black
            Select Case m_eLevel
                Case eErrorLevel.NothingLv
                Case eErrorLevel.LogLv
                Case eErrorLevel.TextLv
                Case eErrorLevel.FileLv
                Case eErrorLevel.ErrorLv       ' 'E'
                    lColor = Color.DeepPink
                Case eErrorLevel.NoActionLv                 ' 'A'(65)
                    lColor = Color.OrangeRed
                Case eErrorLevel.WarningLv                  ' 'W'(87)
                    lColor = Color.Orange
                Case eErrorLevel.SeriousLv                  ' 'S'(83)
                    lColor = Color.DeepPink
                Case eErrorLevel.MinorLv                    ' 'M'(77)
                    lColor = Color.Red
                Case eErrorLevel.CriticalLv                 ' 'C'(67)        ' Red
                    lColor = Color.Red
                Case eErrorLevel.SuccessLv                  ' 'O'(79)
                    lColor = Color.Black
                Case eErrorLevel.InformationLv              ' 'I'(73)
                    lColor = Color.DodgerBlue
                Case eErrorLevel.MessageOnly
                Case eErrorLevel.MessageText


            End Select

        End If

        ' The colour is set even for levels that leave the text unchanged below, so a Q or L
        ' message still turns the current label text black.
        If m_bSwColorToStatusStrip = True Then
            SLblMessage.ForeColor = lColor
        Else
            SLblMessage.ForeColor = Color.Black
        End If

        If strImage = "" Then
            Return
        ElseIf strImage = "<Nothing>" Then
            ' Only the first message part is shown, with <BR> markers removed and two spaces in
            ' front.
            SLblMessage.Text = "  " & m_sMessage1st.Replace("<BR>", "")
            SLblMessage.Image = Nothing
        Else
            ' The strip must hold a ToolStripSplitButton under this key; only its Image is copied
            ' and the button itself is left unchanged.
            CSBtnMessage = CType(m_oStatusStrip.Items(strImage), System.Windows.Forms.ToolStripSplitButton)

            SLblMessage.Text = "  " & m_sMessage1st.Replace("<BR>", "")
            SLblMessage.Image = CSBtnMessage.Image

        End If

        Return
    End Sub

#End Region

#Region "ログファイルの表示と削除"

    ''' <summary>
    ''' Notepadを使ってログファイルをOpenする。
    ''' </summary>
    ''' <remarks>
    ''' Notepadの使用停止を防ぐため、My.Documentsに退避してから、表示を行う
    ''' <para>FMT:LLL....</para>
    ''' <para>LEN:</para>
    ''' <para>STR:任意文字列</para>
    ''' <para>VAL:</para>
    ''' <para>RNG:</para>
    ''' <para>DEF:NOTHING</para>
    ''' <para>BNK:NA</para>
    ''' </remarks>
    ''' <history>
    ''' V1.00 2006/12/11 新規作成
    ''' V2.00 2008/09/05 クラス名称の変更に伴い、メソッド変更
    ''' </history>
    Public Sub LogFileShow()

        Dim sLogFileName As String
        Dim sBackUpFile As String = ""

        If m_sLogFileName = "" Then
            Return
        End If

        ' The copy goes to My Documents under the executable's file name plus .Log; for App.exe
        ' that is App.exe.Log, overwritten on each call.
        sBackUpFile = String.Format("{0}\{1}.Log", _
                                    System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), _
                                    Path.GetFileName(Application.ExecutablePath))

        sLogFileName = m_sLogFileName
        ' A failed copy or Notepad start raises nothing to the caller, so the method gives no sign
        ' when no window opens.
        Try
            File.Copy(sLogFileName, sBackUpFile, True)
            System.Diagnostics.Process.Start("notepad.exe", sBackUpFile)
        Catch ex As System.Exception
            ' 特に何もしない。
        End Try

    End Sub

    '*Public Sub検証完 2008/09/05
    ''' <summary>
    ''' 引数で指定された日より以前のファイルを削除する
    ''' </summary>
    ''' <param name="iAddDay">比較する日（０～-120日まで）</param>
    ''' <remarks>
    '''
    ''' <para>FMT:LLL....</para>
    ''' <para>LEN:</para>
    ''' <para>STR:任意文字列</para>
    ''' <para>VAL:</para>
    ''' <para>RNG:</para>
    ''' <para>DEF:NOTHING</para>
    ''' <para>BNK:NA</para>
    ''' </remarks>
    ''' <history>
    ''' V2.00 2008/09/04 クラス名称の変更に伴い、メソッド変更
    ''' </history>
    Private Sub LogFileDelete(ByVal iAddDay As Integer)

        Dim dtToday As System.DateTime
        Dim iToday As Integer

        Dim sLogFolder As String

        Dim Files() As String
        Dim File As String
        Dim FileName As String
        Dim iFileDate As Integer

        Dim objException As Exception

        ' Without a log path there is no folder to scan.
        If m_sLogFileName = "" Then
            Return
        End If

        ' Only offsets from -1 to -120 are kept; 0, any positive value and anything below -120
        ' become -30, so the cutoff is always yesterday or earlier and today's file is never
        ' deleted.
        If iAddDay > -1 OrElse iAddDay < -120 Then
            iAddDay = -30
        End If

        'バックアップ日の設定
        dtToday = Now.AddDays(iAddDay)
        ' The cutoff is an eight-digit yyyyMMdd number, which sorts in the same order as the days;
        ' files whose number is smaller are deleted, so with -30 the file from exactly 30 days ago
        ' is kept.
        iToday = ClsComMath.Int32TryParse(dtToday.ToString("yyyyMMdd"))

        'ファイル数のテーブルコントロール
        sLogFolder = Regex.Replace(m_sLogFileName, "(?!.*\\).", "")
        ' Only the top folder is searched; the *.Log pattern also finds lower-case .log names
        ' because Windows file-name matching ignores case.
        Files = Directory.GetFiles(sLogFolder, "*.Log", System.IO.SearchOption.TopDirectoryOnly)

        'パラメータ初期化
        FileName = ""
        iFileDate = 0

        ' The loop variable named File hides the System.IO.File class inside this method, which is
        ' why the delete call spells out System.IO.File.
        For Each File In Files

            FileName = File.Replace(sLogFolder, "")
            ' Everything from the first dot on is removed, so a name such as abc.old.log becomes
            ' abc.
            FileName = Regex.Replace(FileName, "\..*$", "")

            ' The eight-digit test is not anchored, so any name with eight digits in a row is read
            ' as a day number; files without one are left alone.
            If Regex.IsMatch(FileName, "\d{8}") Then
                iFileDate = ClsComMath.Int32TryParse(FileName)
                If iFileDate < iToday Then
                    Try
                        ' A file that cannot be deleted, for example one still open, is skipped
                        ' and the loop carries on with the rest.
                        System.IO.File.Delete(File)
                    Catch ex As Exception
                        objException = ex
                    End Try
                End If
            End If

        Next

    End Sub

#End Region

End Class
#Region "その他"

#End Region
