Imports System.IO
Imports System.Reflection

Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


#Region " Private Variables "

    Private mAssemblyVersion As String
    Private mAssemblyDate As String

#End Region

#Region " Form_Load() "
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must run first: the labels below read fields it fills, and mAssemblyVersion is Nothing
        ' until then.
        Call GetAssembly()

        lblVersion.Text = "Version " & mAssemblyVersion.ToString
        lblBuild.Text = "Built on " & mAssemblyDate

        ' About.rtf is read from the program folder, whatever the current directory; a missing file
        ' leaves the text empty, and a non-RTF file throws.
        Dim lAbout As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "About.rtf")
        If File.Exists(lAbout) Then txtAbout.LoadFile(lAbout)
    End Sub
#End Region


#Region " GetAssembly() "

    Private Sub GetAssembly()
        ' Gets current assembly info

        Dim lAssembly As Assembly
        Dim lAssemblyName As System.Reflection.AssemblyName
        Dim lAssemblyVersion As System.Version

        Dim lFile As FileInfo
        Dim lFileDate As DateTime

        ' Get the assembly
        lAssembly = System.Reflection.Assembly.GetExecutingAssembly

        ' Get the assembly name
        lAssemblyName = lAssembly.GetName

        lAssemblyVersion = lAssemblyName.Version
        mAssemblyVersion = lAssemblyVersion.ToString.Trim

        lFile = New FileInfo(lAssembly.Location)
        ' The build date is the file's last write time, in local time.
        lFileDate = lFile.LastWriteTime
        mAssemblyDate = lFileDate.ToString.Trim

    End Sub
#End Region

#Region " cbClose_Click() "
    Private Sub cbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbClose.Click
        Close()
    End Sub
#End Region

End Class
