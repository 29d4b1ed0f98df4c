' Loads the application settings from ChTimestamp.xml beside the executing assembly into a
' ClsXmlConfigFile object and writes that object back with Save. Each public property reads or
' writes a field of that object. Several getters translate or bound the raw value: timestamp
' targets as comma-separated names, icon mode and build mode from strings, minimum column widths,
' and font sizes kept within 9 to 12. Text box colors are parsed once in the constructor from
' six-digit hex strings. Setter changes exist only in memory until Save is called.
Option Strict On

Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports System.Reflection

Public Class ClsXmlConfig
#Region "列挙子(public)"
    ''' <summary>
    ''' Values are distinct bits so targets combine with Or, e.g. CreationTime Or LastaccessTime =
    ''' 5, and the string conversion below tests each bit separately.
    ''' </summary>
    Public Enum eTimestampPasteTarget
        None = 0
        CreationTime = 1
        LastwriteTime = 2
        LastaccessTime = 4
    End Enum
    Public Enum eUseIconApi
        NETFramework
        WIN32API
        Unknown
    End Enum
    Public Enum eSolusion
        Release
        Debug
    End Enum

#End Region
#Region "定数(public)"
    Public ReadOnly eDefaultCreationTime As String = ""
    Public ReadOnly eDefaultLastwriteTime As String = ""
    Public ReadOnly eDefaultLastaccessTime As String = ""
    Public ReadOnly eDefaultRenameFirst As String = ""
    Public ReadOnly eDefaultRenameLength As String = ""
    Public ReadOnly eDefaultRenameStart As String = ""
    Public ReadOnly eDefaultRenameStep As String = ""
    Public ReadOnly eDefaultAttrString As String = "----A"

#End Region
#Region "メンバ変数(private)"
    ''' <summary>
    ''' The object XmlSerializer reads and writes. The constructor replaces it with the deserialized
    ''' instance only when reading succeeds; otherwise this default instance is the one that Save
    ''' persists.
    ''' </summary>
    Private m_cXmlFile As New ClsXmlConfigFile
    ''' <summary>
    ''' Set once in the constructor and reused by Save, so settings are always written back beside
    ''' the assembly.
    ''' </summary>
    Private m_sXmlFile As String = ""
    ''' <summary>
    ''' True only after the file was both found and deserialized without an exception. A file that
    ''' exists but cannot be read leaves it False.
    ''' </summary>
    Private m_bConfigFileExist As Boolean = False
    'フォームテキストボックスの背景色
    Private m_oBackColorTextEnabled As Color
    Private m_oBackColorTextDisabled As Color
    Private m_oForeColorText As Color

#End Region
#Region "プロパティ(public)"
    ''' <summary>
    ''' Filled with the ten stored command strings only when the configuration file exists.
    ''' Otherwise it is left as newly constructed.
    ''' </summary>
    Public m_cCommand As New ClsCommand
    Public ReadOnly Property pConfigFileExist() As Boolean
        Get
            Return m_bConfigFileExist
        End Get
    End Property
    Public Property pHomeDirectory() As String
        Get
            Return m_cXmlFile.m_sHomeDirectory
        End Get
        Set(ByVal value As String)
            m_cXmlFile.m_sHomeDirectory = value
        End Set
    End Property
    Public Property pChkTimestamp() As Boolean
        Get
            Return m_cXmlFile.m_bChkTimestamp
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bChkTimestamp = value
        End Set
    End Property
    Public Property pChkRename() As Boolean
        Get
            Return m_cXmlFile.m_bChkRename
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bChkRename = value
        End Set
    End Property
    Public Property pChkAttributes() As Boolean
        Get
            Return m_cXmlFile.m_bChkAttributes
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bChkAttributes = value
        End Set
    End Property
    Public Property pChkCommand() As Boolean
        Get
            Return m_cXmlFile.m_bChkCommand
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bChkCommand = value
        End Set
    End Property
    Public ReadOnly Property pTimestampPasteTarget() As eTimestampPasteTarget
        Get
            ' Parsed again on every read, so it always reflects the current stored string,
            ' including changes made through pChkPasteLastwriteTime.
            Return eTimestampPasteTargetToEnum(m_cXmlFile.m_sTimestampPasteTarget)
        End Get
    End Property
    Public Property pChkPasteLastwriteTime() As Boolean
        Get
            Dim ePasteTarget As eTimestampPasteTarget = eTimestampPasteTargetToEnum(m_cXmlFile.m_sTimestampPasteTarget)
            ' This is an equality test, not a bit test: a stored "CreationTime,LastwriteTime"
            ' parses to 3 and reads back as False.
            If ePasteTarget = eTimestampPasteTarget.LastwriteTime Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            Dim sPasteTarget As String
            ' True stores "LastwriteTime"; False stores all three targets,
            ' "CreationTime,LastwriteTime,LastaccessTime", so the getter then returns False.
            If value Then
                sPasteTarget = eTimestampPasteTargetToString(eTimestampPasteTarget.LastwriteTime)
            Else
                sPasteTarget = eTimestampPasteTargetToString(eTimestampPasteTarget.CreationTime Or _
                                                             eTimestampPasteTarget.LastwriteTime Or _
                                                             eTimestampPasteTarget.LastaccessTime)
            End If
            m_cXmlFile.m_sTimestampPasteTarget = sPasteTarget
        End Set
    End Property
    Public Property pChkDefaultValue() As Boolean
        Get
            Return m_cXmlFile.m_bChkDefaultValue
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bChkDefaultValue = value
        End Set
    End Property
    Public Property pChkDeleteMessage() As Boolean
        Get
            Return m_cXmlFile.m_bChkDeleteMessage
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bChkDeleteMessage = value
        End Set
    End Property
    Public Property pViewNo() As Boolean
        Get
            Return m_cXmlFile.m_bViewNo
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bViewNo = value
        End Set
    End Property
    Public Property pViewAttrString() As Boolean
        Get
            Return m_cXmlFile.m_bViewAttrString
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bViewAttrString = value
        End Set
    End Property
    Public Property pViewFileName() As Boolean
        Get
            Return m_cXmlFile.m_bViewFileName
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bViewFileName = value
        End Set
    End Property
    Public Property pViewExtension() As Boolean
        Get
            Return m_cXmlFile.m_bViewExtension
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bViewExtension = value
        End Set
    End Property
    Public Property pViewFullName() As Boolean
        Get
            Return m_cXmlFile.m_bViewFullName
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bViewFullName = value
        End Set
    End Property
    Public Property pViewSizeB() As Boolean
        Get
            Return m_cXmlFile.m_bViewSizeB
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bViewSizeB = value
        End Set
    End Property
    Public Property pViewSizeKB() As Boolean
        Get
            Return m_cXmlFile.m_bViewSizeKB
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bViewSizeKB = value
        End Set
    End Property
    Public Property pViewCreationTime() As Boolean
        Get
            Return m_cXmlFile.m_bViewCreationTime
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bViewCreationTime = value
        End Set
    End Property
    Public Property pViewLastwriteTime() As Boolean
        Get
            Return m_cXmlFile.m_bViewLastwriteTime
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bViewLastwriteTime = value
        End Set
    End Property
    Public Property pViewLastaccessTime() As Boolean
        Get
            Return m_cXmlFile.m_bViewLastaccessTime
        End Get
        Set(ByVal value As Boolean)
            m_cXmlFile.m_bViewLastaccessTime = value
        End Set
    End Property
    Public ReadOnly Property pCommand(ByVal index As Integer) As String
        Get
            Dim sCmdArg As String = ""
            ' Index 0 to 9 maps to m_sCommand01 to m_sCommand10; any other index, negative
            ' included, returns an empty string rather than throwing.
            Select Case index
                Case 0
                    sCmdArg = m_cXmlFile.m_sCommand01
                Case 1
                    sCmdArg = m_cXmlFile.m_sCommand02
                Case 2
                    sCmdArg = m_cXmlFile.m_sCommand03
                Case 3
                    sCmdArg = m_cXmlFile.m_sCommand04
                Case 4
                    sCmdArg = m_cXmlFile.m_sCommand05
                Case 5
                    sCmdArg = m_cXmlFile.m_sCommand06
                Case 6
                    sCmdArg = m_cXmlFile.m_sCommand07
                Case 7
                    sCmdArg = m_cXmlFile.m_sCommand08
                Case 8
                    sCmdArg = m_cXmlFile.m_sCommand09
                Case 9
                    sCmdArg = m_cXmlFile.m_sCommand10
                Case Else
                    sCmdArg = ""
            End Select
            Return sCmdArg
        End Get
    End Property
    Public ReadOnly Property pUseIconApi() As eUseIconApi
        Get
            Dim iUseIconApi As eUseIconApi
            ' Matching is exact and case-sensitive, and any unrecognised value falls back to
            ' WIN32API, so a missing entry uses the Win32 path.
            Select Case m_cXmlFile.m_sUseIconApi
                Case ".NET Framework"
                    iUseIconApi = eUseIconApi.NETFramework
                Case "Win32Api"
                    iUseIconApi = eUseIconApi.WIN32API
                Case "Unknown"
                    iUseIconApi = eUseIconApi.Unknown
                Case Else
                    iUseIconApi = eUseIconApi.WIN32API
            End Select
            Return iUseIconApi
        End Get
    End Property
    Public ReadOnly Property pSolusion() As eSolusion
        Get
            Dim iSolusion As eSolusion
            ' Only the exact string "Debug" selects Debug; every other value, including
            ' differently cased text, means Release.
            If m_cXmlFile.m_sSolusion = "Debug" Then
                iSolusion = eSolusion.Debug
            Else
                iSolusion = eSolusion.Release
            End If
            Return iSolusion
        End Get
    End Property
    Public Property pWindowSize() As Size
        Get
            Return m_cXmlFile.m_oWindowSize
        End Get
        Set(ByVal value As Size)
            m_cXmlFile.m_oWindowSize = value
        End Set
    End Property
    Public Property pSplitterDistance() As Integer
        Get
            Return m_cXmlFile.m_iSplitterDistance
        End Get
        Set(ByVal value As Integer)
            m_cXmlFile.m_iSplitterDistance = value
        End Set
    End Property
    Public Property pWidthFileImage() As Integer
        Get
            ' Reads are raised to at least 24 (40 for the other columns), while the setter stores
            ' the value unchanged; a stored 10 reads as 24 but stays 10 in the file until a larger
            ' value is set.
            Dim iWidth As Integer = m_cXmlFile.m_iWidthFileImage
            If iWidth < 24 Then
                iWidth = 24
            End If
            Return iWidth
        End Get
        Set(ByVal value As Integer)
            m_cXmlFile.m_iWidthFileImage = value
        End Set
    End Property
    Public Property pWidthNo() As Integer
        Get
            Dim iWidth As Integer = m_cXmlFile.m_iWidthNo
            If iWidth < 40 Then
                iWidth = 40
            End If
            Return iWidth
        End Get
        Set(ByVal value As Integer)
            m_cXmlFile.m_iWidthNo = value
        End Set
    End Property
    Public Property pWidthAttrString() As Integer
        Get
            Dim iWidth As Integer = m_cXmlFile.m_iWidthAttrString
            If iWidth < 40 Then
                iWidth = 40
            End If
            Return iWidth
        End Get
        Set(ByVal value As Integer)
            m_cXmlFile.m_iWidthAttrString = value
        End Set
    End Property
    Public Property pWidthFileName() As Integer
        Get
            Dim iWidth As Integer = m_cXmlFile.m_iWidthFileName
            If iWidth < 40 Then
                iWidth = 40
            End If
            Return iWidth
        End Get
        Set(ByVal value As Integer)
            m_cXmlFile.m_iWidthFileName = value
        End Set
    End Property
    Public Property pWidthExtension() As Integer
        Get
            Dim iWidth As Integer = m_cXmlFile.m_iWidthExtension
            If iWidth < 40 Then
                iWidth = 40
            End If
            Return iWidth
        End Get
        Set(ByVal value As Integer)
            m_cXmlFile.m_iWidthExtension = value
        End Set
    End Property
    Public Property pWidthFullName() As Integer
        Get
            Dim iWidth As Integer = m_cXmlFile.m_iWidthFullName
            If iWidth < 40 Then
                iWidth = 40
            End If
            Return iWidth
        End Get
        Set(ByVal value As Integer)
            m_cXmlFile.m_iWidthFullName = value
        End Set
    End Property
    Public Property pWidthSizeB() As Integer
        Get
            Dim iWidth As Integer = m_cXmlFile.m_iWidthSizeB
            If iWidth < 40 Then
                iWidth = 40
            End If
            Return iWidth
        End Get
        Set(ByVal value As Integer)
            m_cXmlFile.m_iWidthSizeB = value
        End Set
    End Property
    Public Property pWidthSizeKB() As Integer
        Get
            Dim iWidth As Integer = m_cXmlFile.m_iWidthSizeKB
            If iWidth < 40 Then
                iWidth = 40
            End If
            Return iWidth
        End Get
        Set(ByVal value As Integer)
            m_cXmlFile.m_iWidthSizeKB = value
        End Set
    End Property
    Public Property pWidthCreationTime() As Integer
        Get
            Dim iWidth As Integer = m_cXmlFile.m_iWidthCreationTime
            If iWidth < 40 Then
                iWidth = 40
            End If
            Return iWidth
        End Get
        Set(ByVal value As Integer)
            m_cXmlFile.m_iWidthCreationTime = value
        End Set
    End Property
    Public Property pWidthLastwriteTime() As Integer
        Get
            Dim iWidth As Integer = m_cXmlFile.m_iWidthLastwriteTime
            If iWidth < 40 Then
                iWidth = 40
            End If
            Return iWidth
        End Get
        Set(ByVal value As Integer)
            m_cXmlFile.m_iWidthLastwriteTime = value
        End Set
    End Property
    Public Property pWidthLastaccessTime() As Integer
        Get
            Dim iWidth As Integer = m_cXmlFile.m_iWidthLastaccessTime
            If iWidth < 40 Then
                iWidth = 40
            End If
            Return iWidth
        End Get
        Set(ByVal value As Integer)
            m_cXmlFile.m_iWidthLastaccessTime = value
        End Set
    End Property
    Public ReadOnly Property pFontLabel() As System.Drawing.Font
        Get
            Dim sFontName As String = m_cXmlFile.m_sFontNameLabel
            Dim fFontSize As Single = m_cXmlFile.m_fFontSizeLabel
            ' Sizes from 9 to 12 inclusive are used as stored; anything else becomes 10, e.g. 14
            ' becomes 10 and 8.5 becomes 10. Each read creates a new Font, which the caller then
            ' owns.
            If 9.0 <= fFontSize AndAlso fFontSize <= 12.0 Then
            Else
                fFontSize = 10.0
            End If
            Dim oFont As New System.Drawing.Font(sFontName, fFontSize, FontStyle.Regular)
            Return oFont
        End Get
    End Property
    Public ReadOnly Property pFontText() As System.Drawing.Font
        Get
            Dim sFontName As String = m_cXmlFile.m_sFontNameText
            Dim fFontSize As Single = m_cXmlFile.m_fFontSizeText
            ' The same 9 to 12 rule as the label font applies, so an out-of-range text size also
            ' reads as 10.
            If 9.0 <= fFontSize AndAlso fFontSize <= 12.0 Then
            Else
                fFontSize = 10.0
            End If
            Dim oFont As New System.Drawing.Font(sFontName, fFontSize, FontStyle.Regular)
            Return oFont
        End Get
    End Property
    Public ReadOnly Property pViewTsBtnCopy() As Boolean
        Get
            Return m_cXmlFile.m_bViewTsBtnCopy
        End Get
    End Property
    Public ReadOnly Property pViewTsBtnClear() As Boolean
        Get
            Return m_cXmlFile.m_bViewTsBtnClear
        End Get
    End Property
    Public ReadOnly Property pViewContextMenuStrip() As Boolean
        Get
            Return m_cXmlFile.m_bViewContextMenuStrip
        End Get
    End Property
    ''' <summary>
    ''' The three colors are fixed by the constructor; there are no setters, and changing the stored
    ''' strings later does not update them.
    ''' </summary>
    Public ReadOnly Property pBackColorEnabled() As Color
        Get
            Return m_oBackColorTextEnabled
        End Get
    End Property
    Public ReadOnly Property pBackColorDisabled() As Color
        Get
            Return m_oBackColorTextDisabled
        End Get
    End Property
    Public ReadOnly Property pForeColor() As Color
        Get
            Return m_oForeColorText
        End Get
    End Property
#End Region
#Region "メソッド(public)"
    '=======================================
    '[機能]コンストラクタ
    '[引数]無し
    '[戻値]無し
    '=======================================
    Public Sub New()
        ' デフォルトのコンストラクター	
        Dim objSerializer As XmlSerializer
        ' Kept outside the Try so the Catch can close a stream that was opened before
        ' deserializing failed.
        Dim objFileStream As FileStream = Nothing

        ' XML設定ファイルの取得
        m_sXmlFile = String.Format("{0}\ChTimestamp.xml", Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location))

        ' Without a file the home directory defaults to the assembly folder and every other
        ' setting keeps the ClsXmlConfigFile defaults.
        If File.Exists(m_sXmlFile) = False Then
            m_bConfigFileExist = False
            m_cXmlFile.m_sHomeDirectory = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        Else
            'XML設定ファイルの読込み
            objSerializer = New XmlSerializer(GetType(ClsXmlConfigFile))
            Try
                objFileStream = New FileStream(m_sXmlFile, FileMode.Open)
                ' If this throws, m_cXmlFile remains the default instance and m_bConfigFileExist
                ' stays False, yet the code below still runs the home-directory check and the
                ' command setup.
                m_cXmlFile = CType(objSerializer.Deserialize(objFileStream), ClsXmlConfigFile)
                objFileStream.Close()
                m_bConfigFileExist = True
            Catch ex As Exception
                If objFileStream IsNot Nothing Then
                    objFileStream.Close()
                End If
            End Try

            'ホームディレクトリが存在しない場合
            If Directory.Exists(m_cXmlFile.m_sHomeDirectory) = False Then
                ' A home directory that no longer exists, or is empty, is replaced by the assembly
                ' folder, so pHomeDirectory names an existing folder at construction time.
                m_cXmlFile.m_sHomeDirectory = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            End If

            'コマンド実行の設定.
            m_cCommand.SetData(m_cXmlFile.m_sCommand01, m_cXmlFile.m_sCommand02, m_cXmlFile.m_sCommand03, m_cXmlFile.m_sCommand04, m_cXmlFile.m_sCommand05, _
                               m_cXmlFile.m_sCommand06, m_cXmlFile.m_sCommand07, m_cXmlFile.m_sCommand08, m_cXmlFile.m_sCommand09, m_cXmlFile.m_sCommand10)
        End If

        'ウィンドウサイズの補正
        If m_cXmlFile.m_oWindowSize.Height < 514 Then
            ' A stored height below 514 is raised to 514 and the splitter distance is reset to 241
            ' at the same time, so the two stay consistent for the minimum window.
            m_cXmlFile.m_oWindowSize.Height = 514
            m_cXmlFile.m_iSplitterDistance = 241
        End If
        ' The minimum width depends on the load result: 880 when defaults are used, 800 when a
        ' file was read. For example a loaded width of 820 stays, while the same width with
        ' defaults becomes 880.
        If m_bConfigFileExist = False Then
            If m_cXmlFile.m_oWindowSize.Width < 880 Then
                m_cXmlFile.m_oWindowSize.Width = 880
            End If
        Else
            If m_cXmlFile.m_oWindowSize.Width < 800 Then
                m_cXmlFile.m_oWindowSize.Width = 800
            End If
        End If

        'フォームテキストボックスのバックカラー/ForeColorを内部変数に格納.
        m_oBackColorTextEnabled = ColorStrToColorObj(m_cXmlFile.m_sBackColorTextEnabled, SystemColors.Window)
        ' A disabled text box also falls back to the system window color when its string is not
        ' valid hex.
        m_oBackColorTextDisabled = ColorStrToColorObj(m_cXmlFile.m_sBackColorTextDisabled, SystemColors.Window)
        m_oForeColorText = ColorStrToColorObj(m_cXmlFile.m_sForeColorText, SystemColors.WindowText)
    End Sub
    '=======================================
    'XML設定ファイルの更新.
    '=======================================
    Public Sub Save()
        Dim oSerializer As XmlSerializer
        Dim oFileStream As FileStream = Nothing

        'XML設定ファイルの書込み
        oSerializer = New XmlSerializer(GetType(ClsXmlConfigFile))

        Try
            ' FileMode.Create replaces any existing file, so the whole object is rewritten each
            ' time, including values changed only through setters.
            oFileStream = New FileStream(m_sXmlFile, FileMode.Create)
            oSerializer.Serialize(oFileStream, m_cXmlFile)
            oFileStream.Close()
        Catch ex As Exception
            If oFileStream IsNot Nothing Then
                oFileStream.Close()
            End If
        End Try
    End Sub
#End Region
#Region "メソッド(private)"
    '=======================================
    'タイムスタンプ貼付先(文字列)を列挙子に変換.
    '=======================================
    Private Function eTimestampPasteTargetToEnum(ByVal sTimestampPasteTarget As String) As eTimestampPasteTarget
        Dim ePasteTarget As eTimestampPasteTarget = eTimestampPasteTarget.None
        ' The stored string is split on commas and each part is trimmed, so " CreationTime ,
        ' LastaccessTime" gives 1 Or 4 = 5. Unknown names are skipped, and an empty string gives
        ' None.
        For i As Integer = 0 To m_cXmlFile.m_sTimestampPasteTarget.Split(","c).Length - 1
            Select Case m_cXmlFile.m_sTimestampPasteTarget.Split(","c)(i).Trim()
                Case "CreationTime"
                    ' Or-ing means a name listed twice sets the same bit again, so duplicates have
                    ' no extra effect.
                    ePasteTarget = ePasteTarget Or eTimestampPasteTarget.CreationTime
                Case "LastwriteTime"
                    ePasteTarget = ePasteTarget Or eTimestampPasteTarget.LastwriteTime
                Case "LastaccessTime"
                    ePasteTarget = ePasteTarget Or eTimestampPasteTarget.LastaccessTime
                Case Else
            End Select
        Next
        Return ePasteTarget
    End Function
    '=======================================
    '貼付先(Enum)を文字列に変換.
    '=======================================
    Private Function eTimestampPasteTargetToString(ByVal iTimestampPasteTarget As eTimestampPasteTarget) As String
        Dim sTimestampPasteTarget As String = ""
        ' None is written as all three targets, so a stored value never ends up empty through this
        ' path.
        If iTimestampPasteTarget = eTimestampPasteTarget.None Then
            iTimestampPasteTarget = eTimestampPasteTarget.CreationTime Or eTimestampPasteTarget.LastwriteTime Or eTimestampPasteTarget.LastaccessTime
        End If
        If (iTimestampPasteTarget And eTimestampPasteTarget.CreationTime) = eTimestampPasteTarget.CreationTime Then
            ' Every name is added with a leading comma and the first comma is removed afterwards;
            ' for 6 the text ",LastwriteTime,LastaccessTime" becomes
            ' "LastwriteTime,LastaccessTime".
            sTimestampPasteTarget = ",CreationTime"
        End If
        If (iTimestampPasteTarget And eTimestampPasteTarget.LastwriteTime) = eTimestampPasteTarget.LastwriteTime Then
            sTimestampPasteTarget &= ",LastwriteTime"
        End If
        If (iTimestampPasteTarget And eTimestampPasteTarget.LastaccessTime) = eTimestampPasteTarget.LastaccessTime Then
            sTimestampPasteTarget &= ",LastaccessTime"
        End If
        sTimestampPasteTarget = Regex.Replace(sTimestampPasteTarget, "^,", "", RegexOptions.IgnoreCase)
        Return sTimestampPasteTarget
    End Function
    '=======================================
    'カラー文字列->カラーオブジェクト変換.
    '=======================================
    Private Function ColorStrToColorObj(ByVal sColor As String, ByVal oDefaultColor As Color) As Color
        Dim oColor As Color
        ' Only exactly six hex digits are accepted, with no "#" prefix; "FF8000" gives red 255,
        ' green 128 and blue 0.
        If Regex.IsMatch(sColor, "^[0-9a-fA-F][0-9a-fA-F][0-9a-fA-F][0-9a-fA-F][0-9a-fA-F][0-9a-fA-F]$") Then
            Dim iRedValue As Byte = Convert.ToByte(sColor.Substring(0, 2), 16)
            Dim iGreenValue As Byte = Convert.ToByte(sColor.Substring(2, 2), 16)
            Dim iBlueValue As Byte = Convert.ToByte(sColor.Substring(4, 2), 16)
            ' The three-argument FromArgb sets full opacity, so stored colors are always opaque.
            oColor = Color.FromArgb(iRedValue, iGreenValue, iBlueValue)
        Else
            ' Any other text, such as "#FF8000" or a five-digit value, uses the caller's system
            ' default instead of failing.
            oColor = oDefaultColor
        End If
        Return oColor
    End Function
#End Region
End Class
