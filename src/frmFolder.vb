' Lets the user pick an image folder, lists its files of a chosen extension, and runs each one
' through the parent MDI window's OCR processing, collecting the results in a data grid. On load,
' Initialize takes the shared Common helper from the BribeDor parent, then fills the file list and
' extension box and lays out the form. ProcessFiles walks the listed files, reads each image's
' attributes, and calls the parent's ProcessOneFile. Rows that succeed go into a table shared with
' the parent, and each list item is marked Done or Error. The mAbort flag links the Cancel button
' to that loop, and the chosen folder and extension live in the shared config, saved when the form
' closes.
Option Explicit On 

Imports System.ComponentModel

Public Class frmFolder
    Inherits System.Windows.Forms.Form

    Public CM As Common
    Public mParent As BribeDor
    Public mDataTable As DataTable
    Public mTableStyle As DataGridTableStyle
    ''' <summary>
    ''' Shared by ProcessFiles and cbCancel_Click. Cancel sets it, and the loop sees it at its next
    ''' per-file check because DoEvents lets the click be handled between files.
    ''' </summary>
    Dim mAbort As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Code "

#Region "  OCRFolder "

    Private Sub Initialize()
        Try
            ' The form must be opened as an MDI child of BribeDor; otherwise mParent is Nothing,
            ' the next line throws and the error is shown in the message box.
            mParent = CType(Me.MdiParent, BribeDor)
            CM = mParent.CM
            CM.InitializeListView(lvFiles)
            CM.SetListViewHeadersOCR2(lvFiles)
            CM.SetExtentions(cboExtensions)

            If System.IO.Directory.Exists(CM.Config.FolderName) = True Then
                txtImageFolder.Text = CM.Config.FolderName
                CM.SetFolderFiles(lvFiles)
            Else
                txtImageFolder.Text = ""
            End If

            Registration()
            ResizeForm()
        Catch ex As Exception
            MsgBox("Error opening Multiple Process Folder. " & ex.Message)
        End Try
    End Sub

    Private Sub ResizeForm()
        Try
            Me.WindowState = FormWindowState.Maximized
            ' Leaves a right margin equal to the progress bar's left offset.
            txtImageFolder.Width = pnlTop.Width - txtImageFolder.Left - ProgressBar1.Left
            ' Spans the panel with equal margins on both sides, e.g. panel width 800 and Left 8
            ' give width 784.
            ProgressBar1.Width = pnlTop.Width - (ProgressBar1.Left * 2)
            ' The left panel takes 40% of the form, e.g. 1000 pixels gives 400.
            pnlLeft.Width = CInt(Me.Width * 0.4)
        Catch ex As Exception
            ' Rethrows with only the message. When called from Initialize, it reaches that
            ' method's message box.
            Throw New System.Exception(ex.Message)
        End Try
    End Sub

    Private Sub ProcessFiles()
        Dim i As Integer = 0
        Dim myBitmap As Bitmap
        Dim ImageDPI As String = ""
        Dim ImagePixels As String = ""
        Dim FileName As String
        Dim lvItem As ListViewItem
        Dim ErrorCount As Integer
        Dim mCount As Integer = lvFiles.Items.Count
        FileName = ""
        Dim FileName2 As String = ""
        Dim ImageSize As String = ""
        Dim ImageType As String = ""

        Dim ret As Boolean = True
        Dim Message As String = ""
        Dim row As DataRow
        Dim TableStyle As DataGridTableStyle
        Dim ListCount As Integer = 0

        ErrorCount = 0
        ListCount = 0
        txtLog.Text = ""
        ' Refreshes the list from disk first, so mCount below reflects the folder's current
        ' contents rather than the value read on entry.
        CM.SetFolderFiles(lvFiles)
        mCount = lvFiles.Items.Count
        ' With nothing to process, the message depends on whether a folder was ever chosen.
        If mCount <= 0 Then
            If txtImageFolder.Text.Trim.Length = 0 Then
                MsgBox("No folder selected. Get an Image Folder")
            Else
                MsgBox("No " & CM.Config.FileExtension & " files exist in the specified folder")
            End If
            Exit Sub
        End If

        Try
            mAbort = False
            Cursor.Current = Cursors.WaitCursor
            cbProcessFiles.Enabled = False
            cbCancel.Enabled = True
            ' Closes the OCR component's current picture box and points it at the parent's
            ' PictureBox10 before any file is processed.
            mParent.FIOCR1.PictureBox.Close()
            mParent.FIOCR1.ExtendedPictureBox = mParent.PictureBox10
            Me.DataGrid1.DataSource = Nothing
            Me.DataGrid1.DataBindings.Clear()
            DataGrid1.TableStyles.Clear()
            TableStyle = New DataGridTableStyle(True)
            DataGrid1.TableStyles.Add(TableStyle)
            ' A DataGrid table style applies only to a table whose TableName equals this
            ' MappingName.
            DataGrid1.TableStyles(0).MappingName = CM.DATATABLE_NAME
            mDataTable = CM.CreateDataTable()
            ' The parent holds the same table, so the row count checked after the loop is this
            ' run's results.
            mParent.ProcessDataTable = mDataTable
            Me.DataGrid1.DataSource = mDataTable
            CM.AutoSizeTable(DataGrid1)
            ProgressBar1.Value = 0
            ' One step per region per file, e.g. 10 files and 3 regions give 30. ProcessOneFile is
            ' handed the bar to advance.
            ProgressBar1.Maximum = mCount * CM.RegionList.Count
            For i = 0 To mCount - 1
                ' Returning inside Try still runs Finally, which restores the buttons and reports
                ' the abort.
                If mAbort = True Then Return
                ' Demo limit: files at indexes 0 to 4 are processed, and reaching the sixth file
                ' (i = 5) stops the run. mAbort is still False here, so Finally shows no abort
                ' message.
                If mParent.Registered = False And i >= 5 Then
                    mParent.CopyAudit()
                    ProgressBar1.Value = ProgressBar1.Maximum
                    MsgBox("This is a Demo version of the OCR Folder Application. " & ControlChars.NewLine & "The Demo version is limited to processing 5 image files. " & ControlChars.NewLine & "Enter registration codes to remove this restriction.")
                    Return
                End If
                lvFiles.SelectedItems.Clear()
                lvItem = lvFiles.Items(i)
                ' The full path opens the file; the log names it by its file name alone.
                FileName = lvItem.SubItems(Common.Results.FOLDER_FILE_NAME).Text
                sbpStatus.Text = "Processing File " & (i + 1).ToString & " out of " & mCount.ToString
                sbpFile.Text = FileName
                lvItem.Selected = True
                lvFiles.EnsureVisible(i)
                lvFiles.Focus()
                ' Repaints the selection and status text and lets a pending Cancel click run
                ' before the file is processed.
                Application.DoEvents()
                If System.IO.File.Exists(FileName) = True Then
                    ' The bitmap is opened only to read attributes and is disposed before
                    ' ProcessOneFile opens the file itself, since a GDI+ Bitmap keeps its file
                    ' locked while alive.
                    myBitmap = New Bitmap(FileName)
                    CM.GetAttributes(myBitmap, ImageDPI, ImagePixels, ImageSize, ImageType)
                    myBitmap.Dispose()
                    ' The row is added to the table only when processing succeeds. A failed file's
                    ' row is dropped.
                    row = mDataTable.NewRow
                    ret = mParent.ProcessOneFile(FileName, row, ",", FileName2, ProgressBar1, Message)
                    If ret = True Then
                        mDataTable.Rows.Add(row)
                        lvItem.SubItems(Common.Results.DPI).Text = ImageDPI
                        lvItem.SubItems(Common.Results.PIXELS).Text = ImagePixels
                        lvItem.SubItems(Common.Results.TYPE).Text = ImageType
                        lvItem.SubItems(Common.Results.STATUS).Text = "Done"
                        CM.AutoSizeTable(DataGrid1)
                        If DataGrid1 IsNot Nothing Then
                            ' Highlights the newest result row. ListCount is the index of the row
                            ' just added.
                            If DataGrid1.VisibleRowCount >= ListCount And DataGrid1.VisibleColumnCount > 0 Then
                                DataGrid1.Select(ListCount)
                            End If
                        End If
                        ListCount += 1
                    Else
                        ErrorCount = ErrorCount + 1
                        lvItem.SubItems(Common.Results.STATUS).Text = "Error"
                        txtLog.Text &= "Error: processing file: " & lvItem.SubItems(Common.Results.FILE_NAME).Text & ". " & Message & ControlChars.NewLine
                    End If
                Else
                    ErrorCount = ErrorCount + 1
                    lvItem.SubItems(Common.Results.STATUS).Text = "Error"
                    txtLog.Text &= "Error: File doesnt exist. " & lvItem.SubItems(Common.Results.FILE_NAME).Text & ControlChars.NewLine
                End If
                ' Forces a collection after each file, so per-image memory is released before the
                ' next one.
                GC.Collect()
            Next

            ' Reached only when the loop runs to the end. Abort and demo exits return before it,
            ' though the demo exit calls CopyAudit itself.
            mParent.CopyAudit()
            ' A Cancel handled during the last file's DoEvents skips the summary, and Finally then
            ' shows the abort message.
            If mAbort = True Then Exit Sub
            If mParent.ProcessDataTable.Rows.Count = 0 Then
                If ErrorCount > 0 Then
                    MsgBox("Done. No records were processed. There were " & ErrorCount.ToString & " Errors.")
                Else
                    MsgBox("Done. No records were processed.")
                End If
            Else
                If ErrorCount > 0 Then
                    MsgBox("Done. There were " & ErrorCount.ToString & " Errors.")
                Else
                    MsgBox("Done")
                End If
            End If

        Catch ex As Exception
            MsgBox("Process Aborted. Error processing image files. " & ex.Message)
        Finally

            Cursor.Current = Cursors.Arrow
            cbProcessFiles.Enabled = True
            cbCancel.Enabled = False
            If mAbort = True Then MsgBox("Process Aborted")
            mAbort = True
            ' Disposes the bitmap of a file whose GetAttributes threw.
            If myBitmap IsNot Nothing Then myBitmap.Dispose()
        End Try
    End Sub

    Private Sub GetImageFolder()
        Try
            ' Opens the dialog at the stored folder, or at the current directory if that folder no
            ' longer exists.
            If System.IO.Directory.Exists(CM.Config.FolderName) = True Then
                fbImageFolder.SelectedPath = CM.Config.FolderName
            Else
                fbImageFolder.SelectedPath = "."
            End If
            If fbImageFolder.ShowDialog() = DialogResult.OK Then
                ' The choice goes into the shared config, which is serialized on close, and the
                ' list is refilled from the new folder.
                CM.Config.FolderName = fbImageFolder.SelectedPath
                txtImageFolder.Text = CM.Config.FolderName
                CM.SetFolderFiles(lvFiles)
            End If
        Catch ex As Exception
            MsgBox("Error opening file. " & ex.Message)
        End Try
    End Sub

    Public Sub Registration()
        ' mParent is Nothing if Initialize failed before assigning it, so the status pane is then
        ' left unchanged.
        If mParent IsNot Nothing Then
            If mParent.Registered = True Then
                sbpDemo.Text = "Registered"
            Else
                sbpDemo.Text = "Demo"
            End If
        End If
    End Sub

#End Region


#End Region

#Region " Control Handlers "

    Private Sub frmFolder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Initialize()
    End Sub

    Private Sub frmFolder_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ResizeForm()
    End Sub

    Private Sub frmFolder_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Rechecked on each activation, so a registration made elsewhere shows once the user
        ' returns to this form.
        Registration()
    End Sub

    Private Sub frmFolder_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        CM.ConfigSerialize()
    End Sub

    Private Sub cbProcessFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbProcessFiles.Click
        ProcessFiles()
    End Sub

    Private Sub cbGetImageFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbGetImageFolder.Click
        GetImageFolder()
    End Sub

    Private Sub cbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCancel.Click
        Try
            ' Asks the OCR component to stop the parent's worker thread. Any error from this call
            ' is ignored, and Finally still resets the controls and sets mAbort.
            mParent.FIOCR1.Process_Abort(mParent.MyThread)

        Catch ex As Exception
        Finally
            cbProcessFiles.Enabled = True
            cbCancel.Enabled = False
            mAbort = True
            Cursor.Current = Cursors.Arrow
        End Try
    End Sub

    Private Sub cboExtensions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExtensions.SelectedIndexChanged
        ' Storing the extension before refilling makes SetFolderFiles and the empty-list message
        ' in ProcessFiles use the new choice.
        CM.Config.FileExtension = cboExtensions.Text
        CM.SetFolderFiles(lvFiles)
    End Sub

#End Region

End Class
