' Lets a caller show a Windows Forms save or open file dialog, check the returned DialogResult,
' and then read the chosen path from pFullName. Each call clears the error fields inherited from
' ClsCommon, builds a new dialog, and disposes it before returning. The XLS overloads only supply
' a title, an xls-first filter and index 1, then pass them to OpenFileDialog.
Imports System.Windows.Forms

Public Class ClsComFileDialog
	Inherits ClsCommon
	#Region "メンバ変数(private)"
	''' <summary>
	''' Set by every dialog call: the chosen path on OK, an empty string on any other result, so it
	''' never keeps a path from an earlier call.
	''' </summary>
	Private m_sFullName As String = ""

	#End Region
	#Region "プロパティ(public)"
	Public ReadOnly Property pFullName As String
		Get
			Return m_sFullName
		End Get
	End Property

	#End Region
	#Region "メソッド(public)"
	Public Function SaveFileDialog( sTitle As String, sFullName As String, sFilter As String, iFilterIndex As Integer ) As DialogResult
		Dim oSaveFileDialog As New SaveFileDialog
		Dim iDialogResult As DialogResult = DialogResult.Cancel
		m_sErrorMessage = ""
		m_sErrorDetail = ""
		m_sErrorException = ""
		m_eErrorLevel = ClsMessage.eErrorLevel.NothingLv

		With oSaveFileDialog
			' OverwritePrompt asks the user to confirm before an existing file name is accepted.
			.OverwritePrompt = True
			' RestoreDirectory puts the process current directory back after the dialog closes, so
			' browsing does not change it.
			.RestoreDirectory = True
			.Title = sTitle
			.FilterIndex = iFilterIndex
			.FileName = sFullName
			.Filter = sFilter
		End With

		' Any result other than OK is reported as Cancel, so callers only need to test for OK.
		If oSaveFileDialog.ShowDialog() = DialogResult.OK Then
			m_sFullName = oSaveFileDialog.FileName
			iDialogResult=DialogResult.OK
		Else
			m_sFullName = ""
			iDialogResult=DialogResult.Cancel
		End If

		oSaveFileDialog.Dispose()
		oSaveFileDialog = Nothing
		Return iDialogResult
	End Function
	Public Function OpenFileDialogXLS() As DialogResult
		Dim sFullName As String = ""
        Return OpenFileDialogXLS(sFullName)
	End Function
	Public Function OpenFileDialogXLS(sFullName As String) As DialogResult
		Dim sTitle As String="ファイルの選択"
		Dim sFilter As String="XLSファイル(*.xls)|*.xls|全てのファイル(*.*)|*.*"
		Dim iFilterIndex As Integer = 1
		Return OpenFileDialog(sTitle, sFullName, sFilter, iFilterIndex)
	End Function
	Public Function OpenFileDialog( sTitle As String, sFullName As String, sFilter As String, iFilterIndex As Integer ) As DialogResult
		Dim oOpenFileDialog As New OpenFileDialog
		Dim iDialogResult As DialogResult = DialogResult.Cancel
		m_sErrorMessage = ""
		m_sErrorDetail = ""
		m_sErrorException = ""
		m_eErrorLevel = ClsMessage.eErrorLevel.NothingLv

		With oOpenFileDialog
			.RestoreDirectory = True
			' CheckFileExists keeps the dialog open until the typed name is an existing file, so
			' on OK the path names a file that existed at selection time.
			.CheckFileExists = True
			.Title = sTitle
			.FilterIndex = iFilterIndex
			.FileName = sFullName
			.Filter = sFilter
		End With

		If oOpenFileDialog.ShowDialog() = DialogResult.OK Then
			m_sFullName = oOpenFileDialog.FileName
			iDialogResult=DialogResult.OK
		Else
			m_sFullName = ""
			iDialogResult=DialogResult.Cancel
		End If

		oOpenFileDialog.Dispose()
		oOpenFileDialog = Nothing
		Return iDialogResult
	End Function
	#End Region

End Class
