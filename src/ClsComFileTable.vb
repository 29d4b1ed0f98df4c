' Builds a DataTable that lists one folder for display: a "." and a ".." row for the folder
' itself, then one row per subfolder and one per file. The constructor defines the columns once,
' and GetFiles clears and refills that same table on each call, so pdtFileInfo can be bound once
' and read after every listing. A single ClsComFileInfo object is reused for the folder and for
' every entry, and each row copies its values out before the next lookup. The image properties are
' read when rows are filled, so they need to be set before GetFiles, and failures come back as
' False with the inherited error fields set.
Option Strict On
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Text.RegularExpressions

''' <summary>
''' ファイル一覧テーブル定義クラス
''' </summary>
''' <remarks></remarks>
Public Class ClsComFileTable
    Inherits ClsCommon
    Private m_dt As DataTable       'ファイル情報テーブル
    Private m_ds As DataSet         'ファイル情報データセット
    ''' <summary>
    ''' Reused lookup object; after GetFiles it still holds the details of the last path it looked
    ''' up, not necessarily the listed folder.
    ''' </summary>
    Private m_cFinfo As New ClsComFileInfo
    Private m_sFullName As String = ""
    ''' <summary>
    ''' Images placed in FILE_IMAGE for the ".", "..", subfolder and fallback file rows; they stay
    ''' Nothing unless the matching property is set.
    ''' </summary>
    Private m_oCurrentFolderImage As Drawing.Bitmap = Nothing
    Private m_oParentFolderImage As Drawing.Bitmap = Nothing
    Private m_oFolderImage As Drawing.Bitmap = Nothing
    Private m_oFileImage As Drawing.Bitmap = Nothing

    ''--------------------------------------------------------------------------------
    ''  機能      : ファイル情報テーブルの定義
    ''  返り値    : なし
    ''  機能説明  : なし
    ''  備考      : なし
    ''--------------------------------------------------------------------------------
    Public ReadOnly Property pdtFileInfo() As DataTable
        Get
            ' Always the same table instance created in the constructor, so a caller holding it
            ' sees each new listing.
            Return m_dt
        End Get
    End Property

    Public ReadOnly Property pFullName() As String
        Get
            ' After a successful GetFiles this is the folder that was listed, which differs from
            ' the argument when a file path was passed.
            Return m_sFullName
        End Get
    End Property

    Public WriteOnly Property pCurrentFolderImage() As System.Drawing.Bitmap
        Set(ByVal value As System.Drawing.Bitmap)
            m_oCurrentFolderImage = value
        End Set
    End Property

    Public WriteOnly Property pParentFolderImage() As System.Drawing.Bitmap
        Set(ByVal value As System.Drawing.Bitmap)
            m_oParentFolderImage = value
        End Set
    End Property

    Public WriteOnly Property pFolderImage() As System.Drawing.Bitmap
        Set(ByVal value As System.Drawing.Bitmap)
            m_oFolderImage = value
        End Set
    End Property

    Public WriteOnly Property pFileImage() As System.Drawing.Bitmap
        Set(ByVal value As System.Drawing.Bitmap)
            m_oFileImage = value
        End Set
    End Property

    Public Sub New()
        '-----------------------------------------------------
        '   ファイル情報テーブルの定義
        '-----------------------------------------------------
        m_ds = New DataSet("FILE_INFO")                         'データセットの定義
        ' The table's columns are added here and nowhere else, so any column named in GetFiles
        ' must exist in this list.
        m_dt = m_ds.Tables.Add("T_FILE_INFO")                   'テーブルの定義

        m_dt.Columns.Add("FILE_IMAGE", GetType(System.Drawing.Image))       'フォルダ, ファイルイメージ
        m_dt.Columns.Add("NO", Type.GetType("System.Int32"))                'No
        m_dt.Columns.Add("ATTR_STRING", Type.GetType("System.String"))      '属性(文字列)
        m_dt.Columns.Add("FILE_NAME", Type.GetType("System.String"))        'ファイル名
        m_dt.Columns.Add("EXTENSION", Type.GetType("System.String"))        '拡張子
        m_dt.Columns.Add("SORT_NAME", Type.GetType("System.String"))        'ソート用ファイル名
        m_dt.Columns.Add("FULL_NAME", Type.GetType("System.String"))        'フルパス名
        m_dt.Columns.Add("SIZE_B", Type.GetType("System.Int64"))            'サイズ(Byte単位)
        m_dt.Columns.Add("SIZE_KB", Type.GetType("System.Int32"))           'サイズ(KByte単位)
        m_dt.Columns.Add("CREATION_TIME", Type.GetType("System.DateTime"))          '作成日時
        m_dt.Columns.Add("LASTWRITE_TIME", Type.GetType("System.DateTime"))         '更新日時
        m_dt.Columns.Add("LASTACCESS_TIME", Type.GetType("System.DateTime"))        'アクセス日時
        m_dt.Columns.Add("ATTRIBUTES", GetType(IO.FileAttributes))      '属性
    End Sub

    ''' <summary>
    ''' ファイル情報の取得(標準設定ではコモンダイアログ用アイコンを取得する)
    ''' </summary>
    ''' <param name="sDirectoryName">フォルダ名(フルパス名)</param>
    ''' <returns>成功=true, 失敗=false</returns>
    ''' <remarks>m_sErrorMessage へエラー理由を設定する</remarks>
    Public Function GetFiles(ByVal sDirectoryName As String) As Boolean
        ' Uses the NETFramework icon lookup of ClsComFileInfo.
        Return GetFiles(sDirectoryName, ClsComFileInfo.eUseIconApi.NETFramework)
    End Function

    ''' <summary>
    ''' ファイル情報の取得
    ''' </summary>
    ''' <param name="sDirectoryName">フォルダ名(フルパス名)</param>
    ''' <param name="iGetIconApi">アイコンの取得方法指定</param>
    ''' <returns>成功=true, 失敗=false</returns>
    ''' <remarks>m_sErrorMessage へエラー理由を設定する</remarks>
    Public Function GetFiles(ByVal sDirectoryName As String, ByVal iGetIconApi As ClsComFileInfo.eUseIconApi) As Boolean
        ' Clears the inherited error fields so a successful call leaves no message from an earlier
        ' failure.
        m_sErrorMessage = ""
        m_sErrorDetail = ""
        m_sErrorException = ""
        m_eErrorLevel = ClsMessage.eErrorLevel.NothingLv

        ' Set before any check, so on an early failure pFullName still holds the path as passed.
        m_sFullName = sDirectoryName

        '-------------------------------------------------------------
        '   フルパス名の取得
        '-------------------------------------------------------------
        If Regex.IsMatch(m_sFullName, "^[A-Za-z]:\\$") Then
            '---------------------------------------------------------
            '   ドライブ名単独の場合
            '---------------------------------------------------------
        Else
            '---------------------------------------------------------
            '   フォルダ単独かファイル単独の場合
            '---------------------------------------------------------
            If m_cFinfo.GetFileInfo(sDirectoryName, iGetIconApi) = False Then
                m_sErrorMessage = m_cFinfo.pErrorMessage
                m_sErrorDetail = m_cFinfo.pErrorDetail
                m_sErrorException = m_cFinfo.pErrorException
                m_eErrorLevel = m_cFinfo.pErrorLevel
                Return False
            End If

            ' For a file path the listing switches to its containing folder, for example
            ' "C:\Work\a.txt" lists "C:\Work".
            If m_cFinfo.IsDirectory = True Then
            Else
                m_sFullName = m_cFinfo.pDirectoryName

                ' A file in a drive root, such as "C:\a.txt", needs no second lookup because root
                ' listings get no "." and ".." rows that would read the folder details.
                If Regex.IsMatch(m_sFullName, "^[A-Za-z]:\\$") Then
                Else
                    ' Reloads m_cFinfo with the folder itself so the "." and ".." rows below show
                    ' the folder's attributes, size and times rather than the file's.
                    If m_cFinfo.GetFileInfo(m_sFullName, iGetIconApi) = False Then
                        m_sErrorMessage = m_cFinfo.pErrorMessage
                        m_sErrorDetail = m_cFinfo.pErrorDetail
                        m_sErrorException = m_cFinfo.pErrorException
                        m_eErrorLevel = m_cFinfo.pErrorLevel
                        Return False
                    End If
                End If
            End If
        End If


        '-------------------------------------------------------------
        '   ファイル一覧取得
        '-------------------------------------------------------------
        m_dt.Rows.Clear()                 'データテーブルの初期化
        Dim drw As DataRow

        Dim aFiles As ObjectModel.ReadOnlyCollection(Of String) = Nothing
        Dim aDirectories As ObjectModel.ReadOnlyCollection(Of String) = Nothing

        ' Running row number for the ".", ".." and subfolder rows; file rows add their loop index
        ' to it instead of incrementing it.
        Dim iNohyodai As Integer = 0

        ' Only a bare drive root such as "C:\" skips these rows; "C:" or "C:\Work" does not match
        ' the pattern.
        If Regex.IsMatch(m_sFullName, "^[A-Za-z]:\\$") Then
        Else
            '#0.(円矢印)
            drw = m_dt.NewRow
            m_dt.Rows.Add(drw)
            drw.Item("FILE_IMAGE") = m_oCurrentFolderImage
            drw.Item("NO") = iNohyodai + 1
            iNohyodai = iNohyodai + 1
            drw.Item("ATTR_STRING") = m_cFinfo.pAttributesString
            drw.Item("FILE_NAME") = "."
            drw.Item("EXTENSION") = ""
            ' The leading digit orders rows when sorted by SORT_NAME: "0." first, then "1..", then
            ' "2" plus folder names, then "9" plus file names.
            drw.Item("SORT_NAME") = "0."
            ' The result is the folder path with "\." appended, for example "C:\Work\.".
            drw.Item("FULL_NAME") = String.Format("{0}\.", m_cFinfo.pFullName)
            drw.Item("SIZE_B") = m_cFinfo.pLength
            drw.Item("SIZE_KB") = m_cFinfo.pLengthKB
            drw.Item("CREATION_TIME") = m_cFinfo.pCreationTime
            drw.Item("LASTWRITE_TIME") = m_cFinfo.pLastWriteTime
            drw.Item("LASTACCESS_TIME") = m_cFinfo.pLastAccessTime
            drw.Item("ATTRIBUTES") = m_cFinfo.pAttributes

            '#1..(矢印)
            drw = m_dt.NewRow
            m_dt.Rows.Add(drw)
            ' Both rows carry the details of the current folder; ".." does not look up the parent.
            drw.Item("FILE_IMAGE") = m_oParentFolderImage
            drw.Item("NO") = iNohyodai + 1
            iNohyodai = iNohyodai + 1
            drw.Item("ATTR_STRING") = m_cFinfo.pAttributesString
            drw.Item("FILE_NAME") = ".."
            drw.Item("EXTENSION") = ""
            drw.Item("SORT_NAME") = "1.."
            drw.Item("FULL_NAME") = String.Format("{0}\..", m_cFinfo.pFullName)
            drw.Item("SIZE_B") = m_cFinfo.pLength
            drw.Item("SIZE_KB") = m_cFinfo.pLengthKB
            drw.Item("CREATION_TIME") = m_cFinfo.pCreationTime
            drw.Item("LASTWRITE_TIME") = m_cFinfo.pLastWriteTime
            drw.Item("LASTACCESS_TIME") = m_cFinfo.pLastAccessTime
            drw.Item("ATTRIBUTES") = m_cFinfo.pAttributes
        End If

        ' The table was already cleared, so any failure from here returns False with the rows
        ' added so far left in it.
        Try
            'ディレクトリ一覧の取得
            aDirectories = My.Computer.FileSystem.GetDirectories(m_sFullName, FileIO.SearchOption.SearchTopLevelOnly)

            ' Only the top level is listed; nested folders are not walked.
            For lp As Integer = 0 To aDirectories.Count - 1
                If m_cFinfo.GetFileInfo(aDirectories(lp), iGetIconApi) = False Then
                    m_sErrorMessage = m_cFinfo.pErrorMessage
                    m_sErrorDetail = m_cFinfo.pErrorDetail
                    m_sErrorException = m_cFinfo.pErrorException
                    m_eErrorLevel = m_cFinfo.pErrorLevel
                    ' One entry that fails to load ends the whole listing rather than being
                    ' skipped.
                    Return False
                Else

                    '#2* "フォルダ含む"
                    drw = m_dt.NewRow()
                    m_dt.Rows.Add(drw)
                    drw.Item("FILE_IMAGE") = m_oFolderImage
                    drw.Item("NO") = iNohyodai + 1
                    iNohyodai = iNohyodai + 1
                    drw.Item("ATTR_STRING") = m_cFinfo.pAttributesString
                    drw.Item("FILE_NAME") = m_cFinfo.pFileName
                    drw.Item("EXTENSION") = m_cFinfo.pExtension
                    drw.Item("SORT_NAME") = "2" & m_cFinfo.pFileName
                    drw.Item("FULL_NAME") = m_cFinfo.pFullName
                    drw.Item("SIZE_B") = m_cFinfo.pLength
                    drw.Item("SIZE_KB") = m_cFinfo.pLengthKB
                    drw.Item("CREATION_TIME") = m_cFinfo.pCreationTime
                    drw.Item("LASTWRITE_TIME") = m_cFinfo.pLastWriteTime
                    drw.Item("LASTACCESS_TIME") = m_cFinfo.pLastAccessTime
                    drw.Item("ATTRIBUTES") = m_cFinfo.pAttributes
                End If
            Next

        Catch ex As Exception
            ' Reached when GetDirectories throws, for example when the folder cannot be read; the
            ' detail line quotes the folder path.
            m_sErrorMessage = "フォルダ情報の取得に失敗しました."
            m_sErrorDetail = String.Format("filename={0}{1}{0}", ControlChars.Quote, m_sFullName)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.ErrorLv
            Return False
        End Try

        Try
            'ファイル一覧の取得
            aFiles = My.Computer.FileSystem.GetFiles(m_sFullName, FileIO.SearchOption.SearchTopLevelOnly)

            For lp As Integer = 0 To aFiles.Count - 1
                If m_cFinfo.GetFileInfo(aFiles(lp), iGetIconApi) = False Then
                    m_sErrorMessage = m_cFinfo.pErrorMessage
                    m_sErrorDetail = m_cFinfo.pErrorDetail
                    m_sErrorException = m_cFinfo.pErrorException
                    m_eErrorLevel = m_cFinfo.pErrorLevel
                    Return False
                Else

                    '#9* フォルダ+ファイル
                    drw = m_dt.NewRow

                    m_dt.Rows.Add(drw)
                    ' A file uses its own bitmap from the lookup when one was found and falls back
                    ' to the shared file image otherwise.
                    If m_cFinfo.pBitmap Is Nothing Then
                        drw.Item("FILE_IMAGE") = m_oFileImage
                    Else
                        drw.Item("FILE_IMAGE") = m_cFinfo.pBitmap
                    End If
                    ' With ".", ".." and three subfolders, iNohyodai is 5 here, so the first file
                    ' (lp = 0) is numbered 6 and the second 7.
                    drw.Item("NO") = iNohyodai + lp + 1
                    drw.Item("ATTR_STRING") = m_cFinfo.pAttributesString
                    drw.Item("FILE_NAME") = m_cFinfo.pFileName
                    drw.Item("EXTENSION") = m_cFinfo.pExtension
                    ' The "9" prefix sorts every file after all folders, whatever the file name.
                    drw.Item("SORT_NAME") = "9" & m_cFinfo.pFileName
                    drw.Item("FULL_NAME") = m_cFinfo.pFullName
                    drw.Item("SIZE_B") = m_cFinfo.pLength
                    drw.Item("SIZE_KB") = m_cFinfo.pLengthKB
                    drw.Item("CREATION_TIME") = m_cFinfo.pCreationTime
                    drw.Item("LASTWRITE_TIME") = m_cFinfo.pLastWriteTime
                    drw.Item("LASTACCESS_TIME") = m_cFinfo.pLastAccessTime
                    drw.Item("ATTRIBUTES") = m_cFinfo.pAttributes
                End If
            Next
        Catch ex As Exception
            ' Files are read only after all subfolders were added, so a failure here leaves the
            ' folder rows in the table.
            m_sErrorMessage = "ファイル情報の取得に失敗しました."
            m_sErrorDetail = String.Format("filename={0}{1}{0}", ControlChars.Quote, m_sFullName)
            m_sErrorException = ex.Message
            m_eErrorLevel = ClsMessage.eErrorLevel.ErrorLv
            Return False
        End Try

        ' True means the table now holds the complete listing of the folder in pFullName.
        Return True
    End Function
End Class
'----------------------------------------------------------------------------------------------------
' End of ClsComFileTable.vb
'----------------------------------------------------------------------------------------------------
