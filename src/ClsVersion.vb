Imports System.Reflection
Imports System.Windows.Forms


''' <summary>
''' Gathers the running program's details once, in the constructor; the read-only properties
''' only return those stored values.
''' </summary>
Public Class ClsVersion

    Private m_sVersion As String
    Private m_sProductName As String
    Private m_sCompanyName As String
    Private m_sCopyright As String
    Private m_sDescription As String

    Public ReadOnly Property pVersion() As String
        Get
            Return m_sVersion
        End Get
    End Property
    Public ReadOnly Property pProductName() As String
        Get
            Return m_sProductName
        End Get
    End Property
    Public ReadOnly Property pCompanyName() As String
        Get
            Return m_sCompanyName
        End Get
    End Property
    Public ReadOnly Property pCopyright() As String
        Get
            Return m_sCopyright
        End Get
    End Property
    Public ReadOnly Property pDescription() As String
        Get
            Return m_sDescription
        End Get
    End Property

    Public Sub New()
        m_sVersion = Application.ProductVersion
        m_sProductName = Application.ProductName
        m_sCompanyName = Application.CompanyName

        Dim Asem As System.Reflection.Assembly = _
        System.Reflection.Assembly.GetEntryAssembly()
        ' Get all Copyright attributes on this assembly
        Dim Atributos() As Object = _
            Asem.GetCustomAttributes( _
                GetType(System.Reflection.AssemblyCopyrightAttribute), _
                False)
        ' If there aren't any Copyright attributes, use a dash
        m_sCopyright = "-"

        ' The dash stays only when the attribute is absent; an attribute present with empty
        ' text gives an empty string.
        If Not Atributos Is Nothing AndAlso Atributos.Length > 0 Then
            ' If there is a Copyright attribute, use its value
            m_sCopyright = CType(Atributos(0), _
                System.Reflection.AssemblyCopyrightAttribute).Copyright

        End If

        ' Get all Description attributes on this assembly
        Dim Descripcion() As Object = _
            Asem.GetCustomAttributes( _
                GetType(System.Reflection.AssemblyDescriptionAttribute), _
                False)
        ' If there aren't any Description attributes, use a dash
        m_sDescription = "-"

        If Not Descripcion Is Nothing AndAlso Descripcion.Length > 0 Then
            ' If there is a Description attribute, use its value
            m_sDescription = CType(Descripcion(0), _
                System.Reflection.AssemblyDescriptionAttribute).Description

        End If

    End Sub

End Class
