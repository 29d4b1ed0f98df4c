Option Strict Off
Option Explicit On

Imports System.Text.RegularExpressions

'**********************************************************
'機能：コマンドConfig設定定義クラス
'履歴：2010.04.09 Version 1.00
'**********************************************************
Public Class ClsCommand
    Inherits ChTimestamp.ClsCommon

    ''' <summary>
    ''' One button's settings as parsed by SetCommandMember from a single semicolon-separated config
    ''' string.
    ''' </summary>
    Public Structure TypAplConfig
        Public eCommandType As EnumCommandType
        Public sBtnImage As String
        Public sBtnText As String
        Public sBtnToolTipText As String
        Public sCommandName As String
        Public sCommandArgument As String
    End Structure
    ''' <summary>
    ''' CommandNothing marks an empty or rejected slot; Execute runs nothing for it and still
    ''' returns True.
    ''' </summary>
    Public Enum EnumCommandType
        CommandNothing
        Application
        InsideCommand
        OutsideCommand
    End Enum
    ''' <summary>
    ''' The array below is declared with upper bound eCommandMax, so it has 11 elements (0 to 10),
    ''' but SetData fills only 0 to 9.
    ''' </summary>
    Private ReadOnly eCommandMax As Integer = 10
    ''' <summary>
    ''' Counts the slots that parsed successfully, not the highest slot used; empty slots may lie
    ''' between filled ones.
    ''' </summary>
    Private m_iCommandCount As Integer = 0
    ''' <summary>コマンド設定情報　構造体（添字「0」不使用）</summary>
    Private m_tBtnCommand(eCommandMax) As TypAplConfig
    ''' <summary>制御用：Timestampリスト　ファイル名：コマンド仮置</summary>
    Private m_sWorkCommandArgument As String = ""
    ''' <summary>
    ''' Set only by a successful Execute of a real command; a failure or CommandNothing leaves the
    ''' previous output in place.
    ''' </summary>
    Private m_sWorkCommandStdout As String = ""
    Private m_sWorkCommandStderr As String = ""

#Region "プロパティー＆インデックス"
    Public ReadOnly Property pCommandMax() As Integer
        Get
            Return eCommandMax
        End Get
    End Property
    Public ReadOnly Property pCount() As Integer
        Get
            Return m_iCommandCount
        End Get
    End Property
    ''' <summary>
    ''' Default property, so cmd(i) returns the command type; an index outside 0 to eCommandMax
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property pCommandType(ByVal index As Integer) As EnumCommandType
        Get
            Return m_tBtnCommand(index).eCommandType
        End Get
    End Property
    Public ReadOnly Property pBtnImage(ByVal index As Integer) As String
        Get
            Return m_tBtnCommand(index).sBtnImage
        End Get
    End Property
    Public ReadOnly Property pBtnText(ByVal index As Integer) As String
        Get
            Return m_tBtnCommand(index).sBtnText
        End Get
    End Property
    Public ReadOnly Property pBtnToolTipText(ByVal index As Integer) As String
        Get
            Return m_tBtnCommand(index).sBtnToolTipText
        End Get
    End Property
    Public ReadOnly Property pCommandName(ByVal index As Integer) As String
        Get
            Return m_tBtnCommand(index).sCommandName
        End Get
    End Property
    Public ReadOnly Property pCommandArgument(ByVal index As Integer) As String
        Get
            Return m_tBtnCommand(index).sCommandArgument
        End Get
    End Property
    ''' <summary>
    ''' The index is ignored; this returns whatever the latest ChCommandArgument calls built, for
    ''' whichever slot they used.
    ''' </summary>
    Public ReadOnly Property pCommandArgumentChanged(ByVal index As Integer) As String
        Get
            Return m_sWorkCommandArgument
        End Get
    End Property
    Public ReadOnly Property pExecuteStdout() As String
        Get
            Return m_sWorkCommandStdout
        End Get
    End Property
    Public ReadOnly Property pExecuteStderr() As String
        Get
            Return m_sWorkCommandStderr
        End Get
    End Property
#End Region

    '**********************************************************
    '機能：コマンド設定　置換文字列生成
    '引数：(I/ )iIndex =
    '　　：(I/ )sFullName =
    '　　：(I/ )sFileName =
    '　　：(I/ )iCountN =
    '戻値：
    '備考：2010.04.02
    '**********************************************************
    Public Sub ChCommandArgument(ByVal iIndex As Integer, ByVal sFullName As String, ByVal sFileName As String, ByVal iCountN As Integer)

        ' Only iCountN = 1 reloads the template, and later calls keep substituting into the
        ' previous result. Each run must therefore start at 1, or leftover text from an earlier
        ' slot is used.
        If iCountN = 1 Then
            m_sWorkCommandArgument = m_tBtnCommand(iIndex).sCommandArgument
        End If
        'クォートと一緒で置換
        m_sWorkCommandArgument = m_sWorkCommandArgument.Replace(" fullname$", String.Format(" {0}{1}{0}", """"c, sFullName))
        ' " fullname$" is replaced on the first call and is then gone, while " fullname2$" is
        ' replaced only on the call with iCountN = 2. For example, " fullname1$ fullname2$" with
        ' C:\a.txt and C:\b.txt gives ' "C:\a.txt" "C:\b.txt"'. The trailing "$" keeps "
        ' fullname1$" from matching " fullname10$".
        m_sWorkCommandArgument = m_sWorkCommandArgument.Replace(String.Format(" fullname{0}$", iCountN), String.Format(" {0}{1}{0}", """"c, sFullName))
        ' Only tokens preceded by a space are replaced; SetCommandMember adds a leading space so a
        ' token at the very start also matches.
        m_sWorkCommandArgument = m_sWorkCommandArgument.Replace(" filename$", String.Format(" {0}{1}{0}", """"c, sFileName))
        m_sWorkCommandArgument = m_sWorkCommandArgument.Replace(String.Format(" filename{0}$", iCountN), String.Format(" {0}{1}{0}", """"c, sFileName))

    End Sub
    '**********************************************************
    '機能：コマンド実行　※「Cmd」「Exe」対応
    '引数：(I/ )iIndex =
    '戻値：True:Success/False:Error
    '備考：2010.04.02
    '**********************************************************
    Public Function Execute(ByVal iIndex As Integer) As Boolean

        Dim cComProcess As New ClsComProcess
        'コマンドコール
        Select Case m_tBtnCommand(iIndex).eCommandType
            Case EnumCommandType.CommandNothing
                'OK!処理なし
            Case EnumCommandType.Application
                ' Runs with the argument built by ChCommandArgument, which must be called first.
                ' On failure, the error details are copied into the inherited error members before
                ' returning False.
                If cComProcess.ApplicationCommandExec(m_tBtnCommand(iIndex).sCommandName, m_sWorkCommandArgument) = False Then
                    m_sErrorMessage = cComProcess.pErrorMessage
                    m_sErrorDetail = cComProcess.pErrorDetail
                    m_sErrorException = cComProcess.pErrorException
                    m_eErrorLevel = cComProcess.pErrorLevel
                    Return False
                End If
                ' Output is captured only after a successful run.
                m_sWorkCommandStdout = cComProcess.pStdout
                m_sWorkCommandStderr = cComProcess.pStderr
            Case EnumCommandType.InsideCommand
                If cComProcess.InsideCommandExec(m_tBtnCommand(iIndex).sCommandName, m_sWorkCommandArgument) = False Then
                    m_sErrorMessage = cComProcess.pErrorMessage
                    m_sErrorDetail = cComProcess.pErrorDetail
                    m_sErrorException = cComProcess.pErrorException
                    m_eErrorLevel = cComProcess.pErrorLevel
                    Return False
                End If
                m_sWorkCommandStdout = cComProcess.pStdout
                m_sWorkCommandStderr = cComProcess.pStderr
            Case EnumCommandType.OutsideCommand
                If cComProcess.OutsideCommandExec(m_tBtnCommand(iIndex).sCommandName, m_sWorkCommandArgument) = False Then
                    m_sErrorMessage = cComProcess.pErrorMessage
                    m_sErrorDetail = cComProcess.pErrorDetail
                    m_sErrorException = cComProcess.pErrorException
                    m_eErrorLevel = cComProcess.pErrorLevel
                    Return False
                End If
                m_sWorkCommandStdout = cComProcess.pStdout
                m_sWorkCommandStderr = cComProcess.pStderr
        End Select
        Return True

    End Function

    '**********************************************************
    '機能：設定ファイルデータ設定
    '引数：(I/ )sCommand01 =
    '　　：(I/ )sCommand02 =
    '　　：(I/ )sCommand03 =
    '　　：(I/ )sCommand04 =
    '　　：(I/ )sCommand05 =
    '戻値：True:Success/False:Error
    '備考：2010.04.09
    '**********************************************************
    Public Function SetData(ByVal sCommand01 As String _
        , ByVal sCommand02 As String _
        , ByVal sCommand03 As String _
        , ByVal sCommand04 As String _
        , ByVal sCommand05 As String _
        , ByVal sCommand06 As String _
        , ByVal sCommand07 As String _
        , ByVal sCommand08 As String _
        , ByVal sCommand09 As String _
        , ByVal sCommand10 As String _
        ) As Boolean

        Dim bRet As Boolean = True

        ' Recounted from zero on every call, so calling SetData again fully replaces the previous
        ' configuration.
        m_iCommandCount = 0
        'コマンド空で初期化
        For i As Integer = 0 To (eCommandMax - 1)
            Dim sWorkConfig As String = ""
            Select Case (i)
                Case 0
                    sWorkConfig = sCommand01
                Case 1
                    sWorkConfig = sCommand02
                Case 2
                    sWorkConfig = sCommand03
                Case 3
                    sWorkConfig = sCommand04
                Case 4
                    sWorkConfig = sCommand05
                Case 5
                    sWorkConfig = sCommand06
                Case 6
                    sWorkConfig = sCommand07
                Case 7
                    sWorkConfig = sCommand08
                Case 8
                    sWorkConfig = sCommand09
                Case 9
                    sWorkConfig = sCommand10
                Case Else
                    Exit For
            End Select
            ' SetCommandMember may have written some fields before rejecting a later one, so a
            ' failed slot is cleared completely here.
            If SetCommandMember(m_tBtnCommand(i), sWorkConfig) = True Then
                m_iCommandCount = m_iCommandCount + 1
            Else
                ' An empty slot is skipped; a setting that is there but not valid is an error.
                bRet = bRet AndAlso sWorkConfig.Trim = ""
                With m_tBtnCommand(i)
                    .eCommandType = EnumCommandType.CommandNothing
                    .sBtnImage = ""
                    .sBtnText = ""
                    .sBtnToolTipText = ""
                    .sCommandName = ""
                    .sCommandArgument = ""
                End With
            End If
        Next
        Return bRet
    End Function
    '**********************************************************
    '機能：コマンド設定データ設定
    '引数：(I/O)tAplConfig =
    '　　：(I/ )sSettings =
    '戻値：True:Success/False:Err
    '備考：2010.04.09
    '**********************************************************
    Private Function SetCommandMember(ByRef tAplConfig As TypAplConfig, ByVal sSettings As String) As Boolean

        ' A Nothing string throws NullReferenceException here, while an empty or blank string just
        ' leaves the slot empty.
        If sSettings.Trim = "" Then
            'データ無し:無視して続行
            Return False
        Else
            ' Exactly 7 parts are required, so six semicolons are needed and no value may contain
            ' ";". The seventh part is never read. Example:
            ' "Type=Apl;Image=;Text=Edit;ToolTipText=Open;Command=notepad.exe;Argument=fullname$;".
            If sSettings.Split(";").Length <> 7 Then
                'データ不足
                Return False
            End If
        End If

        Dim sWork As String
        Dim sWorkValue As String

        ' Field order is fixed: Type, Image, Text, ToolTipText, Command, Argument. Keys are
        ' matched case-insensitively.
        sWork = sSettings.Split(";")(0).Trim

        If Regex.IsMatch(sWork, "^Type=", RegexOptions.IgnoreCase) = True Then
            sWorkValue = Regex.Replace(sWork, "^Type=", "", RegexOptions.IgnoreCase)

            ' Only Apl, Cmd and Exe are accepted; any other value rejects the whole slot.
            Select Case sWorkValue.Trim
                Case "Apl"
                    tAplConfig.eCommandType = EnumCommandType.Application
                Case "Cmd"
                    tAplConfig.eCommandType = EnumCommandType.InsideCommand
                Case "Exe"
                    tAplConfig.eCommandType = EnumCommandType.OutsideCommand
                Case Else
                    Return False
            End Select
        Else
            'Start Type行データ不正
            Return False
        End If

        sWork = sSettings.Split(";")(1).Trim

        ' Unlike the other fields, a missing "Image=" key does not reject the slot; sBtnImage
        ' keeps the value the slot already held.
        If Regex.IsMatch(sWork, "^Image=", RegexOptions.IgnoreCase) = True Then
            sWorkValue = Regex.Replace(sWork, "^Image=", "", RegexOptions.IgnoreCase)

            ' A missing image file only clears the image; the slot stays valid.
            If sWorkValue = "" Then
                'イメージ無し
                tAplConfig.sBtnImage = ""
            ElseIf Regex.IsMatch(sWorkValue, "^[A-Z|a-z]:\\") = True Then
                'フルパス指定なら定数検査（存在チェック）
                If System.IO.File.Exists(sWorkValue) = False Then
                    tAplConfig.sBtnImage = ""
                Else
                    tAplConfig.sBtnImage = sWorkValue
                End If
            Else
                '起動時にカレントフォルダ変わった場合対応（常にExe直下のフォルダとする）
                sWorkValue = String.Format("{0}\{1}", IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location), sWorkValue)
                'フルパス未指定なら定数検査（存在チェック）&デフォルトフォルダ結合
                If System.IO.File.Exists(sWorkValue) = False Then
                    ' A relative path is taken from the exe folder, so "icons\run.png" becomes
                    ' "<exe folder>\icons\run.png" whatever the current directory is.
                    tAplConfig.sBtnImage = ""
                Else
                    tAplConfig.sBtnImage = sWorkValue
                End If

            End If
        End If

        sWork = sSettings.Split(";")(2).Trim

        If Regex.IsMatch(sWork, "^Text=", RegexOptions.IgnoreCase) = True Then
            sWorkValue = Regex.Replace(sWork, "^Text=", "", RegexOptions.IgnoreCase)

            ' An empty Text is accepted; the slot is still counted as valid.
            tAplConfig.sBtnText = sWorkValue.Trim
        Else
            'Text行データ不正
            Return False
        End If

        sWork = sSettings.Split(";")(3).Trim

        If Regex.IsMatch(sWork, "^ToolTipText=", RegexOptions.IgnoreCase) = True Then
            sWorkValue = Regex.Replace(sWork, "^ToolTipText=", "", RegexOptions.IgnoreCase)

            tAplConfig.sBtnToolTipText = sWorkValue.Trim
        Else
            'ToolTipText行データ不正
            Return False
        End If

        sWork = sSettings.Split(";")(4).Trim

        If Regex.IsMatch(sWork, "^Command=", RegexOptions.IgnoreCase) = True Then
            sWorkValue = Regex.Replace(sWork, "^Command=", "", RegexOptions.IgnoreCase)

            ' The command name is not checked for being empty or existing here.
            tAplConfig.sCommandName = sWorkValue.Trim
        Else
            'Command行データ不正
            Return False
        End If

        sWork = sSettings.Split(";")(5).Trim

        If Regex.IsMatch(sWork, "^Argument=", RegexOptions.IgnoreCase) = True Then
            sWorkValue = Regex.Replace(sWork, "^Argument=", "", RegexOptions.IgnoreCase)

            ' The leading space lets a token at the start match, so "Argument=fullname$" becomes "
            ' fullname$" and then ' "C:\a.txt"'.
            tAplConfig.sCommandArgument = " " & sWorkValue.Trim
        Else
            'Argument行データ不正
            Return False
        End If

        Return True

    End Function

End Class
