''' <summary>
''' Base for the dialog and process helpers, holding the last operation's error message, detail,
''' exception text and level. Only derived classes write them, and callers read them through the
''' read-only properties.
''' </summary>
Public Class ClsCommon
#Region "メンバ変数(protected)"
Protected m_sErrorMessage As String = ""
Protected m_sErrorDetail As String = ""
Protected m_sErrorException As String = ""
Protected m_eErrorLevel As ClsMessage.eErrorLevel = ClsMessage.eErrorLevel.NothingLv

#End Region
#Region "プロパティ(public)"
Public ReadOnly Property pErrorMessage As String
Get
Return m_sErrorMessage
End Get
End Property
Public ReadOnly Property pErrorDetail As String
Get
Return m_sErrorDetail
End Get
End Property
Public ReadOnly Property pErrorException As String
Get
Return m_sErrorException
End Get
End Property
Public ReadOnly Property pErrorLevel As ClsMessage.eErrorLevel
Get
Return m_eErrorLevel
End Get
End Property

#End Region
End Class
