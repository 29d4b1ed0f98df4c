' Shows a folder browser and keeps the selected folder in pFullName. It follows the same call
' pattern as the file dialog wrapper: reset errors, show the dialog modally, store the path or an
' empty string, dispose.
Imports System.Windows.Forms

Public Class ClsComFolderDialog
	Inherits ClsCommon
	#Region "メンバ変数(private)"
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
	Public Function OpenFolderDialog( sTitle As String, sSelectedPath As String  ) As DialogResult
		Dim oFolderBrowserDialog As New FolderBrowserDialog
		Dim iDialogResult As DialogResult = DialogResult.Cancel
		m_sErrorMessage = ""
		m_sErrorDetail = ""
		m_sErrorException = ""
		m_eErrorLevel = ClsMessage.eErrorLevel.NothingLv

		With oFolderBrowserDialog
			.Description = sTitle
			.ShowNewFolderButton = True
			' Browsing is rooted at the desktop, SelectedPath preselects a starting folder, and
			' the new-folder button lets the user create the target.
			.RootFolder = Environment.SpecialFolder.Desktop
			.SelectedPath = sSelectedPath
		End With

		If oFolderBrowserDialog.ShowDialog() = DialogResult.OK Then
			m_sFullName = oFolderBrowserDialog.SelectedPath
			iDialogResult=DialogResult.OK
		Else
			m_sFullName = ""
			iDialogResult=DialogResult.Cancel
		End If

		oFolderBrowserDialog.Dispose()
		oFolderBrowserDialog = Nothing
		Return iDialogResult
	End Function

	#End Region
End Class
