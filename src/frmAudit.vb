' Implements an MDI child window for auditing processed results, showing a results grid beside the
' image of the selected row. Load hands this form's PictureBox1 to the parent's FIOCR1 as its
' display target, and each later activation repeats that hand-over. The path in the grid's first
' column goes through LoadPicture, which draws a rectangle on the image for each entry of
' CM.RegionList. Results move between the parent's AuditDataTable and a .sav data file paired with
' a .sav2 schema file. Most helpers wrap failures in a new exception carrying only the message, so
' the event handler that called them can show it.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml

Public Class frmAudit
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "  Attributes "
    Private mParent As BribeDor
    Private CM As Common
    ''' <summary>
    ''' ResizePictureBox scales the image only while this is True.
    ''' </summary>
    Public RESIZE_PICTURE As Boolean = True
    Public LOADING As Boolean = False
    Public UpdateFlag As Boolean = False
#End Region

#Region "  Form Initialization/Display Methods "
    ''' <summary>
    ''' Called once from Load. Order matters: FIOCR1 must point at PictureBox1 before ResizeForm
    ''' asks it to scale.
    ''' </summary>
    Private Sub Initialize()
        Try
            ' The form must be an MDI child of an BribeDor. Otherwise mParent is Nothing, the next
            ' line throws, and Load shows the error.
            mParent = Me.MdiParent
            CM = mParent.CM
            'Verify the FIOCR1 is in the pnlDocument
            mParent.FIOCR1.PictureBox.Close()
            mParent.FIOCR1.ExtendedPictureBox = PictureBox1
            Registration()
            ResizeForm()
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Runs on every activation and repeats the hand-over done in Initialize. An empty
    ''' AuditDataTable hides the image and returns before the row reselection at the end. A table
    ''' that is Nothing falls through to the checks on the file and the grid.
    ''' </summary>
    Private Sub SetPictureBox()
        Try
            If mParent Is Nothing Then Return
            If Not mParent.AuditDataTable Is Nothing Then
                If mParent.AuditDataTable.Rows.Count = 0 Then
                    PictureBox1.Visible = False
                    Exit Sub
                End If
            End If
            If Not mParent.FIOCR1 Is Nothing Then
                mParent.FIOCR1.PictureBox.Close()
                mParent.FIOCR1.ExtendedPictureBox = PictureBox1
                ' The image is shown again only if the last audited file still exists and the grid
                ' has visible rows; otherwise the box stays hidden.
                Dim lProcessed As Boolean = File.Exists(CM.Config.AuditFile)
                Dim lAny As Boolean = (DataGrid1.VisibleRowCount > 0)
                If lProcessed And lAny Then
                    LoadPicture(CM.Config.AuditFile)
                    Dim mHeight As Integer = pnlDocument.Height
                    Dim mWidth As Integer = pnlDocument.Width
                    mParent.FIOCR1.PictureBox.ScaleImage(mWidth, mHeight)
                Else
                    PictureBox1.Visible = False
                End If
            End If
            If Not (DataGrid1 Is Nothing) AndAlso ((DataGrid1.VisibleRowCount > 0) And (DataGrid1.VisibleColumnCount > 0)) Then DataGrid1.Select(DataGrid1.CurrentRowIndex)
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        End Try
    End Sub
    ''' <summary>
    ''' A picked file becomes the audit file and is drawn with the current region rectangles. It can
    ''' be any file, not only a row from the grid.
    ''' </summary>
    Private Sub GetSampleImage()
        Try
            OpenFileDialog1.Filter = "tif files (*.tif)|*.tif|bmp files (*.bmp)|*.bmp|jpeg files (*.jpeg)|*.jpeg|jpg files (*.jpg)|*.jpg|gif files (*.gif)|*.gif|All files (*.*)|*.*"
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                CM.Config.AuditFile = OpenFileDialog1.FileName
                LoadPicture(CM.Config.AuditFile)
                ResizePictureBox()
            End If
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Loads pFile into FIOCR1 and outlines every configured region on its ImageOriginal. On
    ''' success the path is kept in CM.Config.AuditFile and shown in sbpFile.
    ''' </summary>
    Private Sub LoadPicture(ByVal pFile As String)
        Try
            Dim mNumberOfBoxes As Integer
            ' The count is read once before the loop. With zero regions the image loads with no
            ' rectangles.
            mNumberOfBoxes = CM.RegionList.Count()
            ' Hidden and forgotten first, so a missing or unreadable file leaves no image shown and
            ' the next row reloads its own. The box is made visible again only when a file loads.
            PictureBox1.Visible = False
            CM.Config.AuditFile = ""
            If File.Exists(pFile) Then
                mParent.FIOCR1.LoadPictureBox(pFile)
                Dim mImageOrig As Bitmap = mParent.FIOCR1.PictureBox.ImageOriginal
                CM.Config.AuditFile = pFile

                PictureBox1.Visible = True
                Dim params As Common.RegionParameter
                ' Each pass draws onto the image left by the previous pass and stores it back, so
                ' the rectangles accumulate. Corners are inclusive: X=10 and Width=5 give a square
                ' from x=10 to x=14.
                For x As Integer = 0 To mNumberOfBoxes - 1
                    params = CM.RegionList(x)
                    With mParent.FIOCR1.PictureBox
                        Dim mImage As Bitmap = .ImageOriginal
                        CM.SetSquare(mImage, params.X, params.Y, params.X + params.Width - 1, params.Y + params.Height - 1)
                        .ImageOriginal = mImage
                    End With
                Next
                sbpFile.Text = pFile
                PictureBox1.Visible = True
            Else
                sbpFile.Text = ""
            End If
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        Finally
            ' Forces a collection after bitmaps are swapped so replaced images are freed promptly.
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Maximizing raises Resize again, which calls ResizeForm; setting an already maximized state
    ''' again does not resize the form, so this does not repeat endlessly.
    ''' </summary>
    Private Sub ResizeForm()
        Try
            Me.WindowState = FormWindowState.Maximized
            ResizePictureBox()
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Safe to call before Initialize has run: each guard exits quietly while the parent chain is
    ''' incomplete. The box is hidden while scaling and shown again afterwards.
    ''' </summary>
    Private Sub ResizePictureBox()
        Try
            If mParent Is Nothing Then Exit Sub
            If mParent.FIOCR1 Is Nothing Then Exit Sub
            If mParent.FIOCR1.PictureBox Is Nothing Then Exit Sub

            If RESIZE_PICTURE Then
                PictureBox1.Visible = False
                mParent.FIOCR1.PictureBox.ScaleImage(pnlDocument.Width, pnlDocument.Height)
                PictureBox1.Visible = True
            End If
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        End Try
    End Sub
#End Region

#Region "  File I/O Methods "
    ''' <summary>
    ''' Commits pending row edits in AuditDataTable with AcceptChanges; nothing is written to disk.
    ''' It runs only when the grid shows rows.
    ''' </summary>
    Private Sub SaveChanges()
        Try
            If DataGrid1 Is Nothing Then Exit Sub
            If DataGrid1.VisibleRowCount() > 0 Then
                mParent.AuditDataTable.AcceptChanges()
            End If
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Edits are committed before the dialog opens, so they stay committed even if the save is
    ''' cancelled.
    ''' </summary>
    Private Sub SaveAs()
        Try
            SaveFileDialog1.Filter = "Results File(*.sav)|*.sav"
            ' No overwrite prompt, so an existing pair of files is replaced silently.
            SaveFileDialog1.OverwritePrompt = False
            SaveChanges()
            If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Dim ds As New DataSet
                ' A copy goes into the temporary DataSet so the grid's own table is untouched when
                ' dt and ds are reset below.
                Dim dt As DataTable = mParent.AuditDataTable.Copy
                ds.Tables.Add(dt)
                Dim mFile As String = SaveFileDialog1.FileName
                ' Whatever follows the last dot is cut before both extensions are added. For
                ' example, run.v1.sav becomes run.v1, written as run.v1.sav2 and run.v1.sav. A
                ' name without a dot is used as it stands.
                If mFile.IndexOf(".") > 0 Then mFile = mFile.Substring(0, mFile.LastIndexOf("."))
                ds.WriteXmlSchema(mFile + ".sav2")
                ds.WriteXml(mFile + ".sav")
                dt.Reset()
                ds.Reset()
                ds.Dispose()
            End If
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Reverses SaveAs: the .sav2 schema is read first when present, so the columns get their saved
    ''' types. Without it, ReadXml infers a schema from the data.
    ''' </summary>
    Public Sub GetFile()
        Try
            OpenFileDialog1.Filter = "Results File(*.sav)|*.sav"
            If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Dim ds As New DataSet
                ds.Reset()
                Dim mFile As String = OpenFileDialog1.FileName
                If mFile.IndexOf(".") > 0 Then mFile = mFile.Substring(0, mFile.LastIndexOf("."))
                Dim xmlSettings As New XmlReaderSettings()
                ' Both readers refuse DTDs and external resolution while parsing the chosen files.
                xmlSettings.DtdProcessing = DtdProcessing.Prohibit
                xmlSettings.XmlResolver = Nothing
                If File.Exists(mFile + ".sav2") Then
                    Using schemaStream As FileStream = File.OpenRead(mFile + ".sav2"), schemaReader As XmlReader = XmlReader.Create(schemaStream, xmlSettings)
                        ds.ReadXmlSchema(schemaReader)
                    End Using
                End If
                Using dataStream As FileStream = File.OpenRead(mFile + ".sav"), dataReader As XmlReader = XmlReader.Create(dataStream, xmlSettings)
                    ds.ReadXml(dataReader)
                End Using
                ' Only the first table read is kept, as a copy detached from ds. If the file
                ' yields no table, indexing throws and cbGetResults_Click shows the message.
                mParent.AuditDataTable = ds.Tables(0).Copy()
                LoadDataGrid()
                If Not (DataGrid1 Is Nothing) AndAlso ((DataGrid1.VisibleRowCount > 0) And (DataGrid1.VisibleColumnCount > 0)) Then DataGrid1.Select(DataGrid1.CurrentRowIndex)
                UpdateFlag = False
            End If
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the grid to AuditDataTable from scratch and shows the image named in row 0, column
    ''' 0. A missing or empty table leaves an unbound grid that keeps only the table style.
    ''' </summary>
    Public Sub LoadDataGrid()
        Dim fn As String = ""
        Try
            DataGrid1.DataSource = Nothing
            DataGrid1.DataBindings.Clear()
            DataGrid1.TableStyles.Clear()
            Dim ts As New DataGridTableStyle(True)
            DataGrid1.TableStyles.Add(ts)
            ' A DataGrid applies a table style only when MappingName matches the bound table's
            ' TableName.
            DataGrid1.TableStyles.Item(0).MappingName = CM.DATATABLE_NAME
            If mParent.AuditDataTable Is Nothing Then Exit Sub
            If mParent.AuditDataTable.Rows.Count = 0 Then Exit Sub
            DataGrid1.DataSource = mParent.AuditDataTable
            CM.AutoSizeTable(DataGrid1)
            If (DataGrid1.VisibleRowCount > 0) And (DataGrid1.VisibleColumnCount > 0) Then
                Dim mFileValue As Object = DataGrid1.Item(0, 0)
                fn = mFileValue.ToString.Trim
                LoadPicture(fn)
                mParent.FIOCR1.PictureBox.ScaleImage(pnlDocument.Width, pnlDocument.Height)
            End If
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        End Try
    End Sub
#End Region

#Region "  Registration "
    ''' <summary>
    ''' Called at load and on every activation, so the label follows the parent's Registered flag.
    ''' It is left unchanged when there is no parent.
    ''' </summary>
    Public Sub Registration()
        If Not (mParent Is Nothing) Then
            If mParent.Registered Then
                sbpDemo.Text = "Registered"
            Else
                sbpDemo.Text = "Demo"
            End If
        End If
    End Sub
#End Region

#Region "  Form Event Handlers "
    Private Sub frmAudit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Initialize()
        Catch err As Exception
            MsgBox("Error opening Audit Screen. " + err.Message)
        End Try
    End Sub
    Private Sub frmAudit_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ResizeForm()
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        End Try

    End Sub
    Private Sub frmAudit_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            SetPictureBox()
            Registration()
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        End Try

    End Sub
    ''' <summary>
    ''' Commits grid edits when focus leaves the form and refits the image to the panel.
    ''' </summary>
    Private Sub frmAudit_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Try
            SaveChanges()
            If Not (mParent Is Nothing) AndAlso Not (mParent.FIOCR1 Is Nothing) AndAlso Not (mParent.FIOCR1.PictureBox Is Nothing) Then
                mParent.FIOCR1.PictureBox.ScaleImage(pnlDocument.Width, pnlDocument.Height)
            End If
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        End Try

    End Sub
#End Region

#Region "  Control Event Handlers "
    ''' <summary>
    ''' Column 0 of the current row holds the image path. The image is reloaded only when that path
    ''' differs from the last one loaded. A failed load clears that path, so returning to the row
    ''' retries it.
    ''' </summary>
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        Try
            Dim mFileValue As Object = DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0)
            Dim fn As String = mFileValue.ToString.Trim
            ' The size is captured before LoadPicture hides and shows the box, then used for
            ' scaling.
            Dim mWidth As Integer = PictureBox1.Width
            Dim mHeight As Integer = PictureBox1.Height
            If fn <> CM.Config.AuditFile Then
                LoadPicture(fn)
                mParent.FIOCR1.PictureBox.ScaleImage(mWidth, mHeight)
            End If
        Catch Excep As Exception
            ' Shown here rather than rethrown, so a bad path does not stop navigation through the
            ' grid.
            MsgBox("Error loading image. " + Excep.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the audit grid from the parent's processed results. A missing or empty
    ''' ProcessDataTable is reported and nothing changes.
    ''' </summary>
    Private Sub cbRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRefresh.Click
        Try
            If mParent.ProcessDataTable Is Nothing Then
                MsgBox("There are no processed files. To process files, GoTo Process Multiple Files")
                Exit Sub
            End If
            If mParent.ProcessDataTable.Rows.Count = 0 Then
                MsgBox("There are no processed files. To process files, GoTo Process Multiple Files")
                Exit Sub
            End If
            ' CloneDataTable runs before LoadDataGrid, which reads mParent.AuditDataTable.
            mParent.CloneDataTable()
            LoadDataGrid()
            If Not (DataGrid1 Is Nothing) AndAlso ((DataGrid1.VisibleRowCount > 0) And (DataGrid1.VisibleColumnCount > 0)) Then DataGrid1.Select(DataGrid1.CurrentRowIndex)
        Catch Excep As Exception
            Throw (New System.Exception(Excep.Message))
        End Try
    End Sub
    Private Sub cbGetResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbGetResults.Click
        Try
            GetFile()
        Catch err As Exception
            MsgBox("Error getting Results from File. " + err.Message)
        End Try
    End Sub

    Private Sub cbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSave.Click
        ' This check runs outside the Try, so only a table that is Nothing is caught here. An
        ' empty table still reaches SaveAs.
        If mParent.AuditDataTable Is Nothing Then
            MsgBox("There are no processed results. To process results, goto Process Multiple Files")
            Exit Sub
        End If
        Try
            SaveAs()
        Catch err As Exception
            MsgBox("Error saving Results to File. " + err.Message)
        End Try
    End Sub

    Private Sub cbZoomOut_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cbZoomOut.LinkClicked
        Try
            mParent.FIOCR1.PictureBox.Zoom(-200)
        Catch err As Exception
            MsgBox("Error zooming-out on image. " + err.Message)
        End Try
    End Sub
    Private Sub cbZoomIn_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cbZoomIn.LinkClicked
        Try
            mParent.FIOCR1.PictureBox.Zoom(200)
        Catch err As Exception
            MsgBox("Error zooming-in on image. " + err.Message)
        End Try
    End Sub
    Private Sub cbOriginal_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cbOriginal.LinkClicked
        Try
            mParent.FIOCR1.PictureBox.ScaleImageOriginalSize()
        Catch err As Exception
            MsgBox("Error displaying image in original size. " + err.Message)
        End Try
    End Sub
    Private Sub cbAutoSize_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cbAutoSize.LinkClicked
        Try
            mParent.FIOCR1.PictureBox.ScaleImage(pnlDocument.Width, pnlDocument.Height)
        Catch err As Exception
            MsgBox("Error autosizing image. " + err.Message)
        End Try
    End Sub
    Private Sub cbGetSampleImage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cbGetSampleImage.LinkClicked
        Try
            GetSampleImage()
        Catch err As Exception
            MsgBox("Error opening Image File. " + err.Message)
        End Try
    End Sub
#End Region

End Class
