Imports System.Reflection

' The form's settings object is shared by every window, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the form tests: each test gets a folder of its own and opens the main window on it as
''' the program does, reading ChTimestamp.xml beside the program when the test wrote one.
''' </summary>
Public MustInherit Class FormFixture
    Implements IDisposable

    Protected ReadOnly m_sDir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected ReadOnly m_sConfigFile As String = Path.Combine(Path.GetDirectoryName(GetType(FrmTimestamp).Assembly.Location), "ChTimestamp.xml")
    Protected m_cForm As FrmTimestamp

    Public Sub New()
        Directory.CreateDirectory(m_sDir)
    End Sub

    Protected Function OpenForm() As FrmTimestamp
        FrmTimestamp.gcXmlConfig = New ClsXmlConfig()
        FrmTimestamp.gcXmlConfig.pHomeDirectory = m_sDir
        m_cForm = New FrmTimestamp
        m_cForm.Show()
        Application.DoEvents()
        Return m_cForm
    End Function

    ''' <summary>Writes ChTimestamp.xml beside the program with the given elements.</summary>
    Protected Sub WriteConfig(ByVal sElements As String)
        File.WriteAllText(m_sConfigFile, "<ChTimestampConfiguration>" & sElements & "</ChTimestampConfiguration>")
    End Sub

    Protected Function MakeFile(ByVal sName As String, Optional ByVal sText As String = "x") As String
        Dim sPath As String = Path.Combine(m_sDir, sName)
        File.WriteAllText(sPath, sText)
        Return sPath
    End Function

    Protected Function Row(ByVal sName As String) As DataGridViewRow
        Return m_cForm.DgvFile.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("FILE_NAME").Value) = sName)
    End Function

    Protected Function Names() As String()
        Return m_cForm.DgvFile.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("FILE_NAME").Value)).ToArray()
    End Function

    Protected Sub SelectRows(ByVal ParamArray aNames As String())
        m_cForm.DgvFile.ClearSelection()
        For Each sName As String In aNames
            Row(sName).Selected = True
        Next
    End Sub

    ''' <summary>Raises an event as the control itself does, through its protected On... method.</summary>
    Protected Shared Sub Raise(ByVal oTarget As Object, ByVal sMethod As String, ByVal oArgs As EventArgs)
        Dim oType As Type = oTarget.GetType()
        Do While oType.GetMethod(sMethod, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly) Is Nothing
            oType = oType.BaseType
        Loop
        oType.GetMethod(sMethod, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly).Invoke(oTarget, New Object() {oArgs})
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If m_cForm IsNot Nothing Then
            m_cForm.Dispose()
        End If
        File.Delete(m_sConfigFile)
        For Each sFile As String In Directory.GetFiles(m_sDir, "*", SearchOption.AllDirectories)
            File.SetAttributes(sFile, FileAttributes.Normal)
        Next
        Directory.Delete(m_sDir, True)
    End Sub
End Class
