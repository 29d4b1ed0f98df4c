' Wraps one file or folder on disk. GetFileInfo resolves a path to either a FileInfo or a
' DirectoryInfo and records which one in m_eFileType; for a file it also builds a 16x16 icon
' bitmap through either the .NET icon API or shell32. The read-only properties, and the setters
' for attributes, name, timestamps and deletion, all branch on m_eFileType and act on whichever
' object is current. So GetFileInfo must succeed before any of them does anything. Public
' functions report failure by returning False and filling the error fields inherited from
' ClsCommon: NoActionLv for rejected input and ErrorLv for caught exceptions. Their exception
' handlers reset the type to Unknown, after which properties return empty values and setters do
' nothing until GetFileInfo is called again.
Imports System
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions


Public Class ClsComFileInfo
    Inherits ClsCommon

    ' ファイルクラス
    Private m_cFileInfo As FileInfo

    ' フォルダークラス
    Private m_cDirectoryInfo As DirectoryInfo

    ' ファイルタイプ
    Private m_eFileType As eFileType

    ' アイコン(16x16)
    Private m_oBitmap As Bitmap

    ' ファイル/ディレクトリタイプ
    Private Enum eFileType
        File
        Directory
        Unknown
    End Enum

    ' アイコンゲット用API定数
    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_LARGEICON As Integer = &H0
    Private Const SHGFI_SMALLICON As Integer = &H1

    ' アイコンゲット用API構造体
    Private Structure SHFILEINFO
        Dim hIcon As IntPtr
        Dim iIcon As IntPtr
        Dim dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Dim szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Dim szTypeName As String
    End Structure

    'アイコンゲット用API宣言
    Private Declare Function SHGetFileInfo Lib "shell32.dll" ( _
    ByVal pszPath As String, _
    ByVal dwFileAttributes As Integer, _
    ByRef psfi As SHFILEINFO, _
    ByVal cbFileInfo As Integer, _
    ByVal uFlags As Integer) As IntPtr

    ''' <summary>
    ''' Frees an icon handle returned by SHGetFileInfo, since Icon.FromHandle does not take
    ''' ownership of it.
    ''' </summary>
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    '--------------------------------------------------------------------------------------------------
    ' 使用するアイコン取得方法
    '--------------------------------------------------------------------------------------------------
    Public Enum eUseIconApi
        NETFramework
        WIN32API
        Unknown
    End Enum


    ''' <summary>
    ''' Starts in the Unknown state, so every property returns its empty value until GetFileInfo
    ''' succeeds.
    ''' </summary>
    Sub New()
        m_cFileInfo = Nothing
        m_cDirectoryInfo = Nothing
        m_eFileType = eFileType.Unknown

    End Sub

    Public ReadOnly Property pBitmap() As Bitmap
        Get
            pBitmap = m_oBitmap
        End Get
    End Property

    ''' <summary>
    ''' Unknown gives False, so an item whose GetFileInfo failed reads as not existing.
    ''' </summary>
    Public ReadOnly Property pExists() As Boolean
        Get
            Select Case m_eFileType
                Case eFileType.File
                    pExists = m_cFileInfo.Exists
                Case eFileType.Directory
                    pExists = m_cDirectoryInfo.Exists
                Case Else
                    ' do Nothing
                    pExists = False

            End Select

        End Get
    End Property

    ''' <summary>
    ''' Unknown gives 0, an empty flag set, which pAttributesString renders as "-----" and
    ''' IsDirectory treats as not a folder.
    ''' </summary>
    Public ReadOnly Property pAttributes() As FileAttributes
        Get
            Select Case m_eFileType
                Case eFileType.File
                    pAttributes = m_cFileInfo.Attributes
                Case eFileType.Directory
                    pAttributes = m_cDirectoryInfo.Attributes
                Case Else
                    ' do Nothing
                    pAttributes = 0

            End Select
        End Get
    End Property

    ''' <summary>
    ''' Builds a fixed five-character string in D, R, H, S, A order with '-' for each absent flag; a
    ''' read-only archived file gives "-R--A" and a plain folder "D----". SetAttributesString
    ''' accepts exactly this format back.
    ''' </summary>
    Public ReadOnly Property pAttributesString() As String
        Get
            Dim iAttr As FileAttributes = pAttributes
            Dim sAttrString As String = ""


            If (iAttr And FileAttributes.Directory) = FileAttributes.Directory Then
                sAttrString = sAttrString & "D"
            Else
                sAttrString = sAttrString & "-"
            End If

            If (iAttr And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                sAttrString = sAttrString & "R"
            Else
                sAttrString = sAttrString & "-"
            End If

            If (iAttr And FileAttributes.Hidden) = FileAttributes.Hidden Then
                sAttrString = sAttrString & "H"
            Else
                sAttrString = sAttrString & "-"
            End If

            If (iAttr And FileAttributes.System) = FileAttributes.System Then
                sAttrString = sAttrString & "S"
            Else
                sAttrString = sAttrString & "-"
            End If

            If (iAttr And FileAttributes.Archive) = FileAttributes.Archive Then
                sAttrString = sAttrString & "A"
            Else
                sAttrString = sAttrString & "-"
            End If

            pAttributesString = sAttrString

        End Get
    End Property

    ''' <summary>
    ''' For a folder this is the parent's full path, e.g. C:\work for C:\work\sub, matching what
    ''' DirectoryName gives for a file.
    ''' </summary>
    Public ReadOnly Property pDirectoryName() As String
        Get
            Select Case m_eFileType
                Case eFileType.File
                    pDirectoryName = m_cFileInfo.DirectoryName
                Case eFileType.Directory
                    pDirectoryName = m_cDirectoryInfo.Parent.FullName
                Case Else
                    ' do Nothing
                    pDirectoryName = ""

            End Select

        End Get
    End Property

    Public ReadOnly Property pFileName() As String
        Get
            Select Case m_eFileType
                Case eFileType.File
                    pFileName = m_cFileInfo.Name
                Case eFileType.Directory
                    pFileName = m_cDirectoryInfo.Name
                Case Else
                    ' do Nothing
                    pFileName = ""

            End Select

        End Get
    End Property

    ''' <summary>
    ''' Folders have an extension too when their name contains a dot, e.g. a folder named "v1.2"
    ''' gives ".2".
    ''' </summary>
    Public ReadOnly Property pExtension() As String
        Get
            Select Case m_eFileType
                Case eFileType.File
                    pExtension = m_cFileInfo.Extension
                Case eFileType.Directory
                    pExtension = m_cDirectoryInfo.Extension
                Case Else
                    ' do Nothing
                    pExtension = ""

            End Select
        End Get
    End Property

    Public ReadOnly Property pFullName() As String
        Get
            Select Case m_eFileType
                Case eFileType.File
                    pFullName = m_cFileInfo.FullName

                Case eFileType.Directory
                    pFullName = m_cDirectoryInfo.FullName

                Case Else
                    pFullName = ""

            End Select
        End Get
    End Property

    ''' <summary>
    ''' No branch assigns for Unknown, so the result is the default Date value; the two time
    ''' properties below behave the same way.
    ''' </summary>
    Public ReadOnly Property pCreationTime() As Date
        Get
            Select Case m_eFileType
                Case eFileType.File
                    pCreationTime = m_cFileInfo.CreationTime

                Case eFileType.Directory
                    pCreationTime = m_cDirectoryInfo.CreationTime

                Case Else

            End Select
        End Get
    End Property

    Public ReadOnly Property pLastWriteTime() As Date
        Get
            Select Case m_eFileType
                Case eFileType.File
                    pLastWriteTime = m_cFileInfo.LastWriteTime

                Case eFileType.Directory
                    pLastWriteTime = m_cDirectoryInfo.LastWriteTime

                Case Else

            End Select
        End Get
    End Property

    Public ReadOnly Property pLastAccessTime() As Date
        Get
            Select Case m_eFileType
                Case eFileType.File
                    pLastAccessTime = m_cFileInfo.LastAccessTime

                Case eFileType.Directory
                    pLastAccessTime = m_cDirectoryInfo.LastAccessTime

                Case Else

            End Select
        End Get
    End Property

    ''' <summary>
    ''' Folders and Unknown report 0 rather than a summed size of their contents.
    ''' </summary>
    Public ReadOnly Property pLength() As Long
        Get
            Select Case m_eFileType
                Case eFileType.File
                    pLength = m_cFileInfo.Length

                Case eFileType.Directory
                    pLength = 0

                Case Else
                    pLength = 0

            End Select
        End Get
    End Property

    ''' <summary>
    ''' The byte count is divided by 1024 and passed to ClsComMath.RoundUp with 0 digits; e.g. 1500
    ''' bytes gives about 1.46 before rounding. Zero bytes skips the call and stays 0.
    ''' </summary>
    Public ReadOnly Property pLengthKB() As Long
        Get
            Select Case m_eFileType
                Case eFileType.File
                    pLengthKB = m_cFileInfo.Length

                Case eFileType.Directory
                    pLengthKB = 0

                Case Else
                    pLengthKB = 0

            End Select

            If pLengthKB > 0 Then
                pLengthKB = ClsComMath.RoundUp(pLengthKB / 1024, 0)
            End If

        End Get
    End Property


    ''' <summary>
    ''' Uses the .NET icon extraction by default.
    ''' </summary>
    Public Function GetFileInfo(ByVal sFullName As String) As Boolean

        Return GetFileInfo(sFullName, eUseIconApi.NETFramework)

    End Function


    ''' <summary>
    ''' Tries the path first as a file, then as a folder, and returns True when either exists. The
    ''' error fields are cleared first so that a True result leaves no message from an earlier call.
    ''' </summary>
    Public Function GetFileInfo(ByVal sFullName As String, ByVal iGetIconApi As eUseIconApi) As Boolean

        ' リセット
        m_sErrorMessage = ""
        m_sErrorDetail = ""
        m_sErrorException = ""
        m_eErrorLevel = ClsMessage.eErrorLevel.NothingLv

        Try

            ' ファイルが未設定
            If sFullName = "" Then
                Throw New Exception("ファイルが指定されていません.")
            End If

            ' ルートディレクトリ判定
            If Regex.IsMatch(sFullName, "^[A-Za-z]:\\$") Then
                ' 半角アルファベットがひとつ +  ":\" のみ ( $ は行末を示す )
                Throw New Exception("ルートディレクトリが指定されています.")
            End If


            ' ファイルインスタンス生成
            m_cFileInfo = My.Computer.FileSystem.GetFileInfo(sFullName)

            If m_cFileInfo.Exists Then
                ' ファイル
                m_eFileType = eFileType.File
                m_cDirectoryInfo = Nothing

                ' ファイルに関連付けられたアイコンから bitmap 生成
                Select Case iGetIconApi
                    Case eUseIconApi.NETFramework
                        Using ic As Icon = Icon.ExtractAssociatedIcon(sFullName), oIconBitmap As Bitmap = ic.ToBitmap
                            ' Makes a scaled 16x16 copy so the kept bitmap outlives the icon and
                            ' bitmap that Using disposes.
                            m_oBitmap = New Bitmap(oIconBitmap, 16, 16)
                        End Using

                    Case eUseIconApi.WIN32API
                        ' WIN32APIによるアイコン取得

                        m_oBitmap = Nothing

                        Dim shinfo As SHFILEINFO = New SHFILEINFO()


                        ' The marshalled size tells shell32 how large the record is; with
                        ' SHGFI_ICON alone the shell returns its default icon size, which is
                        ' scaled to 16x16 below.
                        Dim hImg As IntPtr = SHGetFileInfo(sFullName, 0, shinfo, Marshal.SizeOf(shinfo), SHGFI_ICON)

                        ' 存在しない場合は null
                        If hImg.Equals(IntPtr.Zero) Then
                            ' 関連付けられたアイコンが無い(Unknownファイル)のとき
                            Exit Try
                        End If

                        Using ic As Icon = Icon.FromHandle(shinfo.hIcon), oIconBitmap As Bitmap = ic.ToBitmap
                            m_oBitmap = New Bitmap(oIconBitmap, 16, 16)
                        End Using
                        ' The handle is freed only after the Using block has made an independent
                        ' bitmap copy from it.
                        DestroyIcon(shinfo.hIcon)

                    Case eUseIconApi.Unknown

                        ' Unknown and unexpected modes leave the file loaded with no icon and
                        ' return True.
                        m_oBitmap = Nothing
                        ' 表示するアイコンが無い(Unknownファイル)のとき
                        Exit Try
                    Case Else

                        ' 想定外の指定のとき

                        m_oBitmap = Nothing
                        Exit Try
                End Select

            Else

                ' フォルダー(?) インスタンス生成
                m_cDirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(sFullName)

                If m_cDirectoryInfo.Exists Then

                    ' ディレクトリ
                    m_eFileType = eFileType.Directory
                    m_cFileInfo = Nothing
                    ' Folders get no icon, so any bitmap from an earlier call is dropped.
                    m_oBitmap = Nothing

                Else
                    ' 該当なし
                    m_eFileType = eFileType.Unknown

                    ' Neither a file nor a folder exists here; reading Length of a missing file
                    ' raises an exception, and either way the Catch below reports it and the call
                    ' returns False.
                    Throw New Exception(m_cFileInfo.Length.ToString)

                End If
            End If

        Catch ex As Exception

            ' Clears the file object and type so later setters do nothing; m_cDirectoryInfo is
            ' left as it was but is not read while the type is Unknown.
            m_cFileInfo = Nothing
            m_eFileType = eFileType.Unknown

            m_sErrorMessage = "ファイル情報の取得に失敗しました."
            ' This gives for example filename="C:\work\a.txt".
            m_sErrorDetail = String.Format("filename={0}{1}{0}", ControlChars.Quote, sFullName)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.ErrorLv

            Return False

        End Try

        Return True

    End Function

    ''' <summary>
    ''' 属性の変更
    ''' </summary>
    Public Function SetAttributesString(ByVal sAttr As String) As Boolean


        Dim iAttr As FileAttributes

        '属性文字列チェック(大文字)
        If Regex.IsMatch(sAttr, "^[D-][R-][H-][S-][A-]$") Then
        Else
            m_sErrorMessage = "属性が間違っています."
            m_sErrorDetail = ""
            m_sErrorException = ""
            m_eErrorLevel = ClsMessage.eErrorLevel.NoActionLv

            Return False
        End If


        ' With type Unknown neither branch runs, iAttr stays 0 and the write below is skipped too,
        ' so the call returns True without changing anything.
        Select Case m_eFileType
            Case eFileType.File
                iAttr = m_cFileInfo.Attributes

                'Dチェック（ファイルは無効）
                If Regex.IsMatch(sAttr, "^[D][R-][H-][S-][A-]$") Then
                    m_sErrorMessage = "属性が間違っています.ファイルに D は指定できません."
                    m_sErrorDetail = ""
                    m_sErrorException = ""
                    m_eErrorLevel = ClsMessage.eErrorLevel.NoActionLv

                    Return False
                End If
                ' Each test checks one position; e.g. "-R--A" on a file now Hidden|Archive leaves
                ' it ReadOnly|Archive.
                If Regex.IsMatch(sAttr, "^[D-][R][H-][S-][A-]$") Then
                    iAttr = iAttr Or FileAttributes.ReadOnly
                Else
                    iAttr = iAttr And Not FileAttributes.ReadOnly
                End If

                If Regex.IsMatch(sAttr, "^[D-][R-][H][S-][A-]$") Then
                    iAttr = iAttr Or FileAttributes.Hidden
                Else
                    iAttr = iAttr And Not FileAttributes.Hidden
                End If

                If Regex.IsMatch(sAttr, "^[D-][R-][H-][S][A-]$") Then
                    iAttr = iAttr Or FileAttributes.System
                Else
                    iAttr = iAttr And Not FileAttributes.System
                End If

                If Regex.IsMatch(sAttr, "^[D-][R-][H-][S-][A]$") Then
                    iAttr = iAttr Or FileAttributes.Archive
                Else
                    iAttr = iAttr And Not FileAttributes.Archive
                End If


            Case eFileType.Directory
                iAttr = m_cDirectoryInfo.Attributes

                'フォルダにDは必須
                If Regex.IsMatch(sAttr, "^[D][R-][H-][S-][A-]$") Then
                    ' フォルダーに D 可
                Else
                    m_sErrorMessage = "属性が間違っています.フォルダは D を省略できません."
                    m_sErrorDetail = ""
                    m_sErrorException = ""
                    m_eErrorLevel = ClsMessage.eErrorLevel.NoActionLv

                    Return False
                End If


                If Regex.IsMatch(sAttr, "^[D-][R][H-][S-][A-]$") Then
                    iAttr = iAttr Or FileAttributes.ReadOnly
                Else
                    iAttr = iAttr And Not FileAttributes.ReadOnly
                End If

                If Regex.IsMatch(sAttr, "^[D-][R-][H][S-][A-]$") Then
                    iAttr = iAttr Or FileAttributes.Hidden
                Else
                    iAttr = iAttr And Not FileAttributes.Hidden
                End If

                If Regex.IsMatch(sAttr, "^[D-][R-][H-][S][A-]$") Then
                    iAttr = iAttr Or FileAttributes.System
                Else
                    iAttr = iAttr And Not FileAttributes.System
                End If

                If Regex.IsMatch(sAttr, "^[D-][R-][H-][S-][A]$") Then
                    iAttr = iAttr Or FileAttributes.Archive
                Else
                    iAttr = iAttr And Not FileAttributes.Archive
                End If

        End Select

        ' Declared outside the Try so the Catch can name the path whose write failed.
        Dim sFullName As String = ""

        Try

            Select Case m_eFileType
                Case eFileType.File
                    sFullName = m_cFileInfo.FullName
                    ' Only this write touches the disk; every check above works on the local copy
                    ' in iAttr.
                    m_cFileInfo.Attributes = iAttr

                Case eFileType.Directory
                    sFullName = m_cDirectoryInfo.FullName
                    m_cDirectoryInfo.Attributes = iAttr

                Case Else
                    ' do Nothing

            End Select

        Catch ex As Exception

            m_cFileInfo = Nothing
            m_eFileType = eFileType.Unknown

            m_sErrorMessage = "属性の変更に失敗しました."
            m_sErrorDetail = String.Format("filename={0}{1}{0}", ControlChars.Quote, sFullName)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.ErrorLv

            Return False

        End Try

        Return True

    End Function


    ''' <summary>
    ''' Renames or moves the current item to sFileName inside sDirName, after refusing blank names
    ''' and names containing a backslash so the target stays directly under sDirName.
    ''' </summary>
    Public Function SetFileName(ByVal sDirName As String, ByVal sFileName As String) As Boolean

        If sFileName.Trim = "" Then

            m_sErrorMessage = "ファイル名が間違っています.ファイル名を指定してください."
            m_sErrorDetail = ""
            m_sErrorException = ""
            m_eErrorLevel = ClsMessage.eErrorLevel.NoActionLv

            Return False

        End If

        ' The pattern \\ matches one literal backslash anywhere in the name.
        If Regex.IsMatch(sFileName, "\\") Then

            m_sErrorMessage = "ファイル名が間違っています. \ は指定できません."
            m_sErrorDetail = ""
            m_sErrorException = ""
            m_eErrorLevel = ClsMessage.eErrorLevel.NoActionLv

            Return False

        End If

        'パス取得
        Dim sFullName As String = String.Format("{0}\{1}", Regex.Replace(sDirName, "\\$", ""), sFileName)

        'ファイル名変更
        Return SetFileName(sFullName)

    End Function


    ''' <summary>
    ''' Moves through the cached info object, which then refers to the new path, so later setters
    ''' act on the renamed item; with type Unknown nothing happens and True is returned.
    ''' </summary>
    Private Function SetFileName(ByVal sFullName As String) As Boolean

        Try

            Select Case m_eFileType
                Case eFileType.File
                    m_cFileInfo.MoveTo(sFullName)

                Case eFileType.Directory
                    m_cDirectoryInfo.MoveTo(sFullName)

                Case Else
                    ' do Nothing

            End Select

        Catch ex As Exception

            m_cFileInfo = Nothing
            m_eFileType = eFileType.Unknown

            m_sErrorMessage = "ファイル名の変更に失敗しました."
            m_sErrorDetail = String.Format("filename={0}{1}{0}", ControlChars.Quote, sFullName)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.ErrorLv

            Return False

        End Try

        Return True

    End Function


    ''' <summary>
    ''' 作成日時設定(String)
    ''' </summary>
    ''' <param name="sDate">日時文字列</param>
    ''' <returns>True(正常終了) I False(異常終了)</returns>
    ''' <remarks>入力された日付が不正な場合はエラー</remarks>
    Public Function SetCreationTime(ByVal sDate As String) As Boolean

        Dim dDate As DateTime = ClsComMath.DateTryParse(sDate)
        If dDate = Nothing Then
            m_sErrorMessage = "作成日時が間違っています."
            m_sErrorDetail = ""
            m_sErrorException = ""
            m_eErrorLevel = ClsMessage.eErrorLevel.NoActionLv

            Return False
        End If

        Return SetCreationTime(dDate)

    End Function

    ''' <summary>
    ''' 作成日時設定(OverLoad)
    ''' </summary>
    ''' <param name="value">日時</param>
    ''' <returns>True(正常終了) I False(異常終了)</returns>
    Public Function SetCreationTime(ByVal value As Date) As Boolean


        Dim sFullName As String = ""

        'ReadOnly属性のときに設定できない不具合対応
        Try

            Select Case m_eFileType
                Case eFileType.File
                    sFullName = m_cFileInfo.FullName
                    If (m_cFileInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then

                        m_cFileInfo.Attributes = m_cFileInfo.Attributes And Not FileAttributes.ReadOnly

                        Try
                            m_cFileInfo.CreationTime = value
                        Finally
                            m_cFileInfo.Attributes = m_cFileInfo.Attributes Or FileAttributes.ReadOnly
                        End Try
                    Else
                        m_cFileInfo.CreationTime = value
                    End If

                Case eFileType.Directory
                    sFullName = m_cDirectoryInfo.FullName
                    m_cDirectoryInfo.CreationTime = value

                Case Else
                    ' do Nothing

            End Select

        Catch ex As Exception

            ' A failed write leaves the object Unknown, so the caller must call GetFileInfo again
            ' before any further change.
            m_cFileInfo = Nothing
            m_eFileType = eFileType.Unknown

            m_sErrorMessage = "作成日時の変更に失敗しました."
            m_sErrorDetail = String.Format("filename={0}{1}{0}", ControlChars.Quote, sFullName)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.ErrorLv

            Return False

        End Try

        Return True

    End Function

    ''' <summary>
    ''' 更新日時設定(String)
    ''' </summary>
    ''' <param name="sDate">日時文字列</param>
    ''' <returns>True(正常終了) I False(異常終了)</returns>
    ''' <remarks>入力された日付が不正な場合はエラー</remarks>
    Public Function SetLastWriteTime(ByVal sDate As String) As Boolean

        Dim dDate As DateTime = ClsComMath.DateTryParse(sDate)
        If dDate = Nothing Then
            m_sErrorMessage = "更新日時が間違っています."
            m_sErrorDetail = ""
            m_sErrorException = ""
            m_eErrorLevel = ClsMessage.eErrorLevel.NoActionLv

            Return False
        End If

        Return SetLastWriteTime(dDate)

    End Function

    ''' <summary>
    ''' 更新日時設定(OverLoad)
    ''' </summary>
    ''' <param name="value">日時</param>
    ''' <returns>True(正常終了) I False(異常終了)</returns>
    Public Function SetLastWriteTime(ByVal value As Date) As Boolean

        Dim sFullName As String = ""

        'ReadOnly属性のときに設定できない不具合対応
        Try

            Select Case m_eFileType
                Case eFileType.File
                    sFullName = m_cFileInfo.FullName
                    If (m_cFileInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then

                        m_cFileInfo.Attributes = m_cFileInfo.Attributes And Not FileAttributes.ReadOnly

                        Try
                            m_cFileInfo.LastWriteTime = value
                        Finally
                            m_cFileInfo.Attributes = m_cFileInfo.Attributes Or FileAttributes.ReadOnly
                        End Try
                    Else
                        m_cFileInfo.LastWriteTime = value
                    End If

                Case eFileType.Directory
                    sFullName = m_cDirectoryInfo.FullName
                    m_cDirectoryInfo.LastWriteTime = value

                Case Else
                    ' do Nothing

            End Select

        Catch ex As Exception

            m_cFileInfo = Nothing
            m_eFileType = eFileType.Unknown

            m_sErrorMessage = "更新日時の変更に失敗しました."
            m_sErrorDetail = String.Format("filename={0}{1}{0}", ControlChars.Quote, sFullName)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.ErrorLv

            Return False

        End Try

        Return True

    End Function

    ''' <summary>
    ''' アクセス日時設定(String)
    ''' </summary>
    ''' <param name="sDate">日時文字列</param>
    ''' <returns>True(正常終了) I False(異常終了)</returns>
    ''' <remarks>入力された日付が不正な場合はエラー</remarks>
    Public Function SetLastAccessTime(ByVal sDate As String) As Boolean

        Dim dDate As DateTime = ClsComMath.DateTryParse(sDate)
        If dDate = Nothing Then
            m_sErrorMessage = "アクセス日時が間違っています."
            m_sErrorDetail = ""
            m_sErrorException = ""
            m_eErrorLevel = ClsMessage.eErrorLevel.NoActionLv

            Return False
        End If

        Return SetLastAccessTime(dDate)

    End Function

    ''' <summary>
    ''' アクセス日時設定(OverLoad)
    ''' </summary>
    ''' <param name="value">日時</param>
    ''' <returns>True(正常終了) I False(異常終了)</returns>
    Public Function SetLastAccessTime(ByVal value As Date) As Boolean

        Dim sFullName As String = ""

        'ReadOnly属性のときに設定できない不具合対応
        Try

            Select Case m_eFileType
                Case eFileType.File
                    sFullName = m_cFileInfo.FullName
                    If (m_cFileInfo.Attributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then

                        m_cFileInfo.Attributes = m_cFileInfo.Attributes And Not FileAttributes.ReadOnly

                        Try
                            m_cFileInfo.LastAccessTime = value
                        Finally
                            m_cFileInfo.Attributes = m_cFileInfo.Attributes Or FileAttributes.ReadOnly
                        End Try
                    Else
                        m_cFileInfo.LastAccessTime = value
                    End If

                Case eFileType.Directory
                    sFullName = m_cDirectoryInfo.FullName
                    m_cDirectoryInfo.LastAccessTime = value

                Case Else
                ' do Nothing

            End Select

        Catch ex As Exception

            m_cFileInfo = Nothing
            m_eFileType = eFileType.Unknown

            m_sErrorMessage = "アクセス日時の変更に失敗しました."
            m_sErrorDetail = String.Format("filename={0}{1}{0}", ControlChars.Quote, sFullName)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.ErrorLv

            Return False

        End Try

        Return True

    End Function

    ''' <summary>
    ''' Deletes the current item; a folder is removed with all its contents after read-only flags
    ''' are cleared throughout its tree. On success the cached objects and type are kept as they
    ''' were, so the properties still name the deleted path.
    ''' </summary>
    Public Function FileDelete() As Boolean

        Dim sFullname As String = ""

        Try

            Select Case m_eFileType
                Case eFileType.File
                    sFullname = m_cFileInfo.FullName

                    IO.File.Delete(sFullname)


                Case eFileType.Directory
                    sFullname = m_cDirectoryInfo.FullName

                    '【内部不具合】ReadOnlyのフォルダが消せない
                    RemoveAttributes(m_cDirectoryInfo, FileAttributes.ReadOnly)

                    '再帰的フォルダ削除
                    IO.Directory.Delete(sFullname, True)

                Case Else
                ' do Nothing

            End Select

        Catch ex As Exception

            m_cFileInfo = Nothing
            m_eFileType = eFileType.Unknown

            m_sErrorMessage = "ファイルの削除に失敗しました."
            m_sErrorDetail = String.Format("filename={0}{1}{0}", ControlChars.Quote, sFullname)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.ErrorLv

            Return False

        End Try

        Return True

    End Function

    ''' <summary>
    ''' フォルダ内の全ファイル/フォルダから属性を削除
    ''' </summary>
    ''' <param name="dArgInfo">処理対象のフォルダ情報</param>
    ''' <param name="iAttr">属性</param>
    ''' <returns>True(正常) I False(異常)</returns>
    Private Function RemoveAttributes(ByVal dArgInfo As DirectoryInfo, ByVal iAttr As FileAttributes) As Boolean

        Dim sFilename As String = ""

        Try

            dArgInfo.Attributes = dArgInfo.Attributes And Not iAttr

            'カレントディレクトリ内の全てのファイルを処理する
            For Each f As FileInfo In dArgInfo.GetFiles
                ' iAttr 属性が設定されている場合のみ処理対象
                If (f.Attributes And iAttr) = iAttr Then

                    sFilename = f.FullName

                    ' 属性を削除する
                    f.Attributes = f.Attributes And Not iAttr

                End If
            Next

        Catch ex As Exception

            ' Only the file object is cleared here; m_eFileType is left as it is.
            m_cFileInfo = Nothing

            m_sErrorMessage = String.Format("属性の変更に失敗しました.({0})", iAttr)
            m_sErrorDetail = String.Format("filename={0}{1}{0}", ControlChars.Quote, sFilename)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.ErrorLv

            Return False

        End Try

        'サブディレクトリを取得して、再帰的にサブディレクトリでこの処理を呼び出す
        For Each dir As DirectoryInfo In dArgInfo.GetDirectories()
            RemoveAttributes(dir, iAttr)
        Next

        ' Returns True even when a call for a subfolder returned False.
        Return True

    End Function

    ''' <summary>
    ''' Reads the Directory bit from pAttributes rather than m_eFileType; an Unknown item gives 0
    ''' and so False.
    ''' </summary>
    Public Function IsDirectory() As Boolean

        Dim iAttr As FileAttributes

        iAttr = pAttributes

        If (iAttr And FileAttributes.Directory) = FileAttributes.Directory Then
            Return True
        Else
            Return False
        End If

    End Function


End Class
