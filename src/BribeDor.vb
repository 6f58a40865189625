Imports System.IO
Imports System.Threading

''' <summary>
''' The main window: an MDI parent that opens the step screens as its children and holds what
''' they share, the configuration, the OCR component and the results.
''' </summary>
Public Class BribeDor

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "  Attributes "
    Public CM As Common
    Public Registered As Boolean = False
    Public FIOCR1 As New FIOCR.FIOCR
    Public ProcessDataTable As DataTable
    Public AuditDataTable As DataTable
    ' The recognition of one region runs on this thread; Cancel in frmFolder aborts it.
    Public MyThread As Thread
#End Region

#Region "  Form Initialization "
    Private Sub Initialize()
        Try
            CM = New Common
            CM.RestoreListView(CM.ParameterList, CM.Config.RegionFileName)
            CM.CreateRegionList(CM.ParameterList)
        Catch ex As Exception
            MsgBox("Error opening OCR Folder. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the open child of type T, or opens one as an MDI child.
    ''' </summary>
    Private Sub ShowChild(Of T As {Form, New})()
        Try
            Dim mChild As Form = Me.MdiChildren.OfType(Of T).FirstOrDefault
            ' Every screen keeps itself maximized, so one shows at a time; under Mono a screen left
            ' visible behind takes the front again when it is resized.
            For Each mForm As Form In Me.MdiChildren
                If mForm IsNot mChild Then mForm.Hide()
            Next
            If mChild Is Nothing Then
                mChild = New T
                mChild.MdiParent = Me
            End If
            mChild.Show()
            mChild.Activate()
        Catch ex As Exception
            MsgBox("Error opening screen. " & ex.Message)
        End Try
    End Sub
#End Region

#Region "  Results "
    ''' <summary>
    ''' Gives the audit table a copy of the processed table.
    ''' </summary>
    Public Sub CloneDataTable()
        If ProcessDataTable Is Nothing Then Exit Sub
        AuditDataTable = ProcessDataTable.Copy
    End Sub

    Public Sub CopyAudit()
        CloneDataTable()
    End Sub

    ''' <summary>
    ''' Reads every region of CM.RegionList from pFileName into pRow, keyed by region name, and the
    ''' full path into the UNIQUE_NAME column. Text lines are joined with pDelimiter. On failure
    ''' pMessage says why and the result is False.
    ''' </summary>
    Public Function ProcessOneFile(ByVal pFileName As String, ByRef pRow As DataRow, ByVal pDelimiter As String, ByRef pFileName2 As String, ByRef pProgressBar As ProgressBar, ByRef pMessage As String) As Boolean
        Try
            FIOCR1.LoadPictureBox(pFileName)
            pRow(CM.UNIQUE_NAME) = pFileName
            For Each mRegion As Common.RegionParameter In CM.RegionList
                Dim mText As String = ""
                Dim mError As Exception = Nothing
                MyThread = New Thread(Sub()
                                          Try
                                              mText = ReadRegion(mRegion, pFileName, pDelimiter)
                                          Catch ex As Exception
                                              mError = ex
                                          End Try
                                      End Sub)
                MyThread.Start()
                ' Lets Cancel and the screens run while the region is read.
                While Not MyThread.Join(10)
                    Application.DoEvents()
                End While
                If mError IsNot Nothing Then
                    pMessage = mRegion.RegionName & ": " & mError.Message
                    Return False
                End If
                pRow(mRegion.RegionName) = mText
                pProgressBar.Increment(1)
            Next
            Return True
        Catch ex As Exception
            pMessage = ex.Message
            Return False
        End Try
    End Function

    Private Function ReadRegion(ByVal pRegion As Common.RegionParameter, ByVal pFileName As String, ByVal pDelimiter As String) As String
        With pRegion
            Select Case .RegionType
                Case Common.RegionType.ASCII_TEXT
                    Dim mText As String = FIOCR1.ReadText(.X, .Y, .Width, .Height, .Upper_Case, .Lower_Case, .Numeric, .Special_Characters)
                    Return String.Join(pDelimiter, mText.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries))
                Case Common.RegionType.BARCODE
                    Return FIOCR1.ReadBarcode(.X, .Y, .Width, .Height, .Barcode, .CheckSum, .Orientation)
                Case Common.RegionType.FILENAME
                    Return Path.GetFileName(pFileName)
                Case Common.RegionType.FOLDERFILENAME
                    Return pFileName
                Case Common.RegionType.CUSTOM
                    Return .Custom_Text
            End Select
        End With
        Return ""
    End Function
#End Region

#Region "  Form Event Handlers "
    Private Sub BribeDor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Initialize()
    End Sub

    Private Sub BribeDor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            CM.ConfigSerialize()
        Catch ex As Exception
            MsgBox("Error saving the configuration. " & ex.Message)
        End Try
    End Sub
#End Region

#Region "  Menu Handlers "
    Private Sub mnuProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProcess.Click
        ShowChild(Of frmFolder)()
    End Sub

    Private Sub mnuAudit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAudit.Click
        ShowChild(Of frmAudit)()
    End Sub

    Private Sub mnuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExport.Click
        ShowChild(Of frmExport)()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
#End Region

End Class
