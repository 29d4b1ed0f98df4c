Option Strict On
Option Explicit On

Imports System.Xml.Serialization   'XmlSerializerクラス

'**********************************************************
'機能：Xmlシリアル/デシリアル設定定義クラス
'履歴：2010.04.09 Version 1.00
'　　：2010.05.10 追加 WindowSize変更対応時期
'**********************************************************
<XmlRoot("ChTimestampConfiguration")> _
Public Class ClsXmlConfigFile

    '**********************************************************
    '機能：Config領域とメンバーの設定
    '戻値：なし
    '備考：2010.04.09（暫定 追加項目 2010.05.10）
    '**********************************************************
    Public Sub New()

        ' XmlSerializer needs this public parameterless constructor. It builds the object here and
        ' then overwrites only the elements present in the file, so these values are the defaults
        ' for elements a file lacks.
        m_sHomeDirectory = ""             '最後に開いていたHomeディレクトリ
        m_bChkTimestamp = True
        m_bChkRename = True
        m_bChkAttributes = False
        m_bChkCommand = False
        ' Comma-separated names of the three timestamp fields.
        m_sTimestampPasteTarget = "CreationTime,LastwriteTime,LastaccessTime"   'TimestampのPaste対象項目
        m_bChkDefaultValue = False
        m_bChkDeleteMessage = True
        m_bViewNo = True
        m_bViewAttrString = True
        m_bViewFileName = True
        m_bViewExtension = True
        m_bViewFullName = False
        m_bViewSizeB = False
        m_bViewSizeKB = True
        m_bViewCreationTime = True
        m_bViewLastwriteTime = True
        m_bViewLastaccessTime = True
        ' Each string uses the format read by ClsCommand.SetCommandMember; an empty string leaves
        ' that button slot as CommandNothing.
        m_sCommand01 = ""    'Command設定1-10
        m_sCommand02 = ""
        m_sCommand03 = ""
        m_sCommand04 = ""
        m_sCommand05 = ""
        m_sCommand06 = ""
        m_sCommand07 = ""
        m_sCommand08 = ""
        m_sCommand09 = ""
        m_sCommand10 = ""

        '2010.07.11
        m_sUseIconApi = ""
        m_sSolusion = ""

        '2010.05.10
        m_iWidthFileImage = 24
        m_iWidthNo = 40
        m_iWidthAttrString = 66           '属性　列幅
        m_iWidthFileName = 300            'ファイル名　列幅
        m_iWidthExtension = 90            '拡張子　列幅
        m_iWidthFullName = 400            'フル名　列幅
        m_iWidthSizeB = 90                'Size(B)　列幅
        m_iWidthSizeKB = 90               'Size(KB)　列幅
        m_iWidthCreationTime = 164        '作成日時　列幅
        m_iWidthLastwriteTime = 164       '更新日時　列幅
        m_iWidthLastaccessTime = 164      'アクセス日時　列幅

        '2010.06.02
        m_sFontNameLabel = "ＭＳ ゴシック"  'Fontラベル名
        m_fFontSizeLabel = 9              'Font
        m_sFontNameText = "ＭＳ ゴシック"   'FontTextBox名
        m_fFontSizeText = 9               'Font
        m_bViewTsBtnCopy = False          'Copyボタン
        m_bViewTsBtnClear = True          'Clearボタン
        m_bViewContextMenuStrip = False   'コンテキストメニュー
        '2010.07.24
        m_sBackColorTextEnabled = ""      '背景色（Enabled）
        m_sBackColorTextDisabled = ""     '背景色（Disabled）
        m_sForeColorText = ""             '文字色

    End Sub

    'config.xml (玉手箱)の内容として出力する属性・要素を定義
    'ホームフォルダー
    <XmlElement("HomeDirectory")> Public m_sHomeDirectory As String                  '最後に開いていたHomeディレクトリ
    'チェック設定項目
    <XmlElement("ChkTimestamp")> Public m_bChkTimestamp As Boolean                   'Timestamp　チェック
    ''' <summary>
    ''' XmlSerializer writes only public fields and properties. The file uses the XmlElement names,
    ''' so renaming a field is harmless, but renaming an element makes existing files fall back to
    ''' the constructor default.
    ''' </summary>
    <XmlElement("ChkRename")> Public m_bChkRename As Boolean                         '名前変更　チェック
    <XmlElement("ChkAttributes")> Public m_bChkAttributes As Boolean                 '属性変更　チェック
    <XmlElement("ChkCommand")> Public m_bChkCommand As Boolean                       '（追加）コマンドチェック
    <XmlElement("TimestampPasteTarget")> Public m_sTimestampPasteTarget As String    'TimestampのPaste対象項目
    <XmlElement("ChkDefaultValue")> Public m_bChkDefaultValue As Boolean             '（追加）チェックボックスの初期値
    <XmlElement("ChkDeleteMessage")> Public m_bChkDeleteMessage As Boolean           '（追加）ファイル削除時のメッセージ
    '起動時設定項目
    <XmlElement("ViewNo")> Public m_bViewNo As Boolean                               'No
    <XmlElement("ViewAttrString")> Public m_bViewAttrString As Boolean               '属性　表示
    <XmlElement("ViewFileName")> Public m_bViewFileName As Boolean                   'ファイル名　表示
    <XmlElement("ViewExtension")> Public m_bViewExtension As Boolean                 '拡張子　表示
    <XmlElement("ViewFullName")> Public m_bViewFullName As Boolean                   'フル名　表示
    <XmlElement("ViewSizeB")> Public m_bViewSizeB As Boolean                         'Size(B)　表示
    <XmlElement("ViewSizeKB")> Public m_bViewSizeKB As Boolean                       'Size(KB)　表示
    <XmlElement("ViewCreationTime")> Public m_bViewCreationTime As Boolean           '作成日時　表示
    <XmlElement("ViewLastwriteTime")> Public m_bViewLastwriteTime As Boolean         '更新日時　表示
    <XmlElement("ViewLastaccessTime")> Public m_bViewLastaccessTime As Boolean       'アクセス日時　表示
    'コマンド設定
    <XmlElement("Command01")> Public m_sCommand01 As String                          'Command設定1-10
    ''' <summary>
    ''' Command01 to Command10 are passed to ClsCommand.SetData in this order, and position decides
    ''' the button slot.
    ''' </summary>
    <XmlElement("Command02")> Public m_sCommand02 As String
    <XmlElement("Command03")> Public m_sCommand03 As String
    <XmlElement("Command04")> Public m_sCommand04 As String
    <XmlElement("Command05")> Public m_sCommand05 As String
    <XmlElement("Command06")> Public m_sCommand06 As String
    <XmlElement("Command07")> Public m_sCommand07 As String
    <XmlElement("Command08")> Public m_sCommand08 As String
    <XmlElement("Command09")> Public m_sCommand09 As String
    <XmlElement("Command10")> Public m_sCommand10 As String

    '2010.07.11
    <XmlElement("UseIconApi")> Public m_sUseIconApi As String
    ''' <summary>
    ''' The element name is spelled "Solusion" in existing files and must stay that way to be read
    ''' back.
    ''' </summary>
    <XmlElement("Solusion")> Public m_sSolusion As String

    'exe.xml (合成の基になる設定ファイル)の内容として出力する属性・要素を定義
    <XmlElement("WindowSize")> Public m_oWindowSize As Drawing.Size                  'Window Size
    <XmlElement("SplitterDistance")> Public m_iSplitterDistance As Integer           'SplitterDistance
    <XmlElement("WidthFileImage")> Public m_iWidthFileImage As Integer               'File　列幅
    <XmlElement("WidthNo")> Public m_iWidthNo As Integer                             'No　列幅
    <XmlElement("WidthAttrString")> Public m_iWidthAttrString As Integer             '属性　列幅
    <XmlElement("WidthFileName")> Public m_iWidthFileName As Integer                 'ファイル名　列幅
    <XmlElement("WidthExtension")> Public m_iWidthExtension As Integer               '拡張子　列幅
    <XmlElement("WidthFullName")> Public m_iWidthFullName As Integer                 'フル名　列幅
    <XmlElement("WidthSizeB")> Public m_iWidthSizeB As Integer                       'Size(B)　列幅
    <XmlElement("WidthSizeKB")> Public m_iWidthSizeKB As Integer                     'Size(KB)　列幅
    <XmlElement("WidthCreationTime")> Public m_iWidthCreationTime As Integer         '作成日時　列幅
    <XmlElement("WidthLastwriteTime")> Public m_iWidthLastwriteTime As Integer       '更新日時　列幅
    <XmlElement("WidthLastaccessTime")> Public m_iWidthLastaccessTime As Integer     'アクセス日時　列幅
    <XmlElement("FontNameLabel")> Public m_sFontNameLabel As String                  'Fontラベル名
    ''' <summary>
    ''' XmlSerializer writes Single in invariant format, such as "9", so files read the same under
    ''' any regional settings.
    ''' </summary>
    <XmlElement("FontSizeLabel")> Public m_fFontSizeLabel As Single                  'Fontラベルサイズ
    <XmlElement("FontNameText")> Public m_sFontNameText As String                    'FontTextBox名
    <XmlElement("FontSizeText")> Public m_fFontSizeText As Single                    'FontTextBoxサイズ
    <XmlElement("ViewTsBtnCopy")> Public m_bViewTsBtnCopy As Boolean                 'Copyボタン
    <XmlElement("ViewTsBtnClear")> Public m_bViewTsBtnClear As Boolean               'Clearボタン
    <XmlElement("ViewContextMenuStrip")> Public m_bViewContextMenuStrip As Boolean   'コンテキストメニュー
    ''' <summary>
    ''' Colours are kept as strings because System.Drawing.Color has no settable public properties
    ''' for XmlSerializer to write.
    ''' </summary>
    <XmlElement("BackColorTextEnabled")> Public m_sBackColorTextEnabled As String    '背景色（Enabled）
    <XmlElement("BackColorTextDisabled")> Public m_sBackColorTextDisabled As String  '背景色（Disabled）
    <XmlElement("ForeColorText")> Public m_sForeColorText As String                  '文字色

End Class
