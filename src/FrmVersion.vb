''' <summary>
''' Fills the version window's labels when it loads, reading each value from a new ClsVersion
''' instance; only the version text gets a fixed prefix, and the other values are shown as read.
''' </summary>
Public Class FrmVersion

    ''' <summary>
    ''' Shows what ClsVersion gathers from the running program.
    ''' </summary>
    Private Sub FrmVersion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cVersion As New ClsVersion

        LblProductName.Text = cVersion.pProductName
        LblVersion.Text = String.Format("Version {0}", cVersion.pVersion)
        LblCompanyName.Text = cVersion.pCompanyName
        LblCopyright.Text = cVersion.pCopyright
        LblDescription.Text = cVersion.pDescription
    End Sub

End Class
