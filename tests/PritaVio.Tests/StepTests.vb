Imports PritaVio

''' <summary>
''' Each test opens a Session in a Using block, so it is disposed even when an assertion fails, and
''' drives the forms only by clicking their menus and buttons and then reading the controls and the
''' main window's data tables.
''' </summary>
Public Class StepTests

    ''' <summary>
    ''' The names in these definitions become the result columns Text, Code, Name and Batch. The
    ''' Text and Code rectangles start at (10,10) and (10,140), which the audit test checks as red
    ''' pixels. The Batch entry's last value, "Batch 7", comes back unchanged in every processed
    ''' row.
    ''' </summary>
    Private Shared ReadOnly Regions As Object()() = {
        New Object() {"Text", 1, 10, 10, 400, 80, 0, ""},
        New Object() {"Code", 2, 10, 140, 400, 120, 3, ""},
        New Object() {"Name", 3, 0, 0, 0, 0, 0, ""},
        New Object() {"Batch", 5, 0, 0, 0, 0, 0, "Batch 7"}}

    ' Processes the images of Samples through Process Multiple Files, opened from the menu.
    Private Shared Function Process(ByVal pSession As Session) As frmFolder
        ' The folder form exists only after the menu click, so it is looked up afterwards; the
        ' tests read results as soon as the click returns.
        pSession.Main.mnuProcess.PerformClick()
        Dim mFolder As frmFolder = pSession.Child(Of frmFolder)()
        mFolder.cbProcessFiles.PerformClick()
        Return mFolder
    End Function

    Private Shared Function RegionNames(ByVal pMain As BribeDor) As String()
        ' Names come back in list order, so assertions built on this also check the order of the
        ' regions.
        Return pMain.CM.RegionList.Cast(Of Common.RegionParameter).Select(Function(r) r.RegionName).ToArray
    End Function

    ''' <summary>
    ''' The steps share one region list, so each step starts from what the step before it left.
    ''' </summary>
    <Fact>
    Public Sub DefineRegionsOnTheMainWindow()
        Using mSession As New Session()
            Dim mMain As BribeDor = mSession.Main
            mSession.Image("sample.tif", "FILE 1", "B1")
            ' The dialog's answer has to be set before the click that shows the dialog.
            mSession.Answer(mMain.OpenFileDialog1, Path.Combine(mSession.Folder, "Samples", "sample.tif"))
            mMain.mnuSampleImage.PerformClick()
            mMain.cbAddRegion.PerformClick()
            mMain.cbAddRegion.PerformClick()
            Assert.Equal({"Region0", "Region1"}, RegionNames(mMain))

            ' The second becomes a barcode region, outlined on the sample image.
            mMain.CM.ParameterList.Items(1).Selected = True
            ' Selecting the second list item copies that region's fields into the edit boxes,
            ' which the name check confirms.
            Assert.Equal("Region1", mMain.txtName.Text)
            mMain.txtName.Text = "Code"
            ' Index 1 here gives the Barcode type, and index 2 of cboBarcode gives CODE128, as the
            ' assertion below shows.
            mMain.cboRegionType.SelectedIndex = 1
            mMain.txtX.Value = 10
            mMain.txtY.Value = 140
            mMain.txtWidth.Value = 400
            mMain.txtHeight.Value = 120
            mMain.cboBarcode.SelectedIndex = 2
            ' The edited boxes change the region only when Update is clicked.
            mMain.cbUpdateRegion.PerformClick()
            Dim mCode As Common.RegionParameter = mMain.CM.RegionList(1)
            Assert.Equal({"Code", "Barcode", "10", "140", "400", "120", "CODE128"}, {mCode.RegionName, mCode.RegionType_Desc, mCode.X.ToString, mCode.Y.ToString, mCode.Width.ToString, mCode.Height.ToString, mCode.Barcode.ToString})
            Assert.Equal(Common.RegionType.BARCODE, mCode.RegionType)
            ' (10,140) is the X and Y set above, the top left corner of the outline.
            Assert.Equal(Color.Red.ToArgb, mMain.FIOCR1.PictureBox.ImageOriginal.GetPixel(10, 140).ToArgb)

            ' Item 1 is still selected, so Code moves to the front; index 1 is then Region0, which
            ' is deleted next.
            mMain.cbMoveUp.PerformClick()
            Assert.Equal({"Code", "Region0"}, RegionNames(mMain))
            mMain.CM.ParameterList.Items(1).Selected = True
            mMain.cbDeleteRegion.PerformClick()
            Assert.Equal({"Code"}, RegionNames(mMain))

            Dim mFile As String = Path.Combine(mSession.Folder, "mine.rg")
            mSession.Answer(mMain.SaveFileDialog1, mFile)
            mMain.mnuSaveRegions.PerformClick()
            ' Adding a region before reopening shows that opening replaces the list, leaving only
            ' Code, rather than appending to it.
            mMain.cbAddRegion.PerformClick()
            mSession.Answer(mMain.OpenFileDialog1, mFile)
            mMain.mnuOpenRegions.PerformClick()
            Assert.Equal({"Code"}, RegionNames(mMain))
            Assert.Equal(Common.BarcodeType.CODE128, CType(mMain.CM.RegionList(0), Common.RegionParameter).Barcode)
            Assert.Equal(mFile, mMain.CM.Config.RegionFileName)
            ' No message came up during the whole sequence.
            Assert.Empty(mSession.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ProcessMultipleFilesReadsEachRegionAndStopsTheDemoAfterFive()
        ' Seven images are written, but only five are processed in the demo.
        Using mSession As New Session(Regions)
            For i As Integer = 1 To 7
                mSession.Image("img" & i & ".tif", "FILE " & i, "B" & i)
            Next
            Dim mFolder As frmFolder = Process(mSession)
            Assert.Contains("limited to processing 5 image files", mSession.Messages.Last)
            Assert.Equal(5, mSession.Main.ProcessDataTable.Rows.Count)
            For Each mRow As DataRow In mSession.Main.ProcessDataTable.Rows
                Dim mName As String = Path.GetFileName(mRow("FN110558").ToString)
                ' For a name such as "img3.tif", Substring(3,1) gives "3", matching the "FILE 3"
                ' and "B3" written into that image; this works only for one-digit numbers.
                Dim n As String = mName.Substring(3, 1)
                Assert.Equal({"FILE " & n, "B" & n, mName, "Batch 7"}, {mRow("Text"), mRow("Code"), mRow("Name"), mRow("Batch")})
            Next
            ' The first listed file's type column reads TIF.
            Assert.Equal("TIF", mFolder.lvFiles.Items(0).SubItems(Common.Results.TYPE).Text)

            ' A listed file that is gone when its turn comes is logged and the others still give rows.
            For i As Integer = 1 To 4
                ' The test expects no errors for these four, so they are no longer listed when the
                ' next run starts; img5 to img7 remain.
                File.Delete(Path.Combine(mSession.Folder, "Samples", "img" & i & ".tif"))
            Next
            AddHandler mFolder.lvFiles.ItemSelectionChanged,
                Sub(sender As Object, e As ListViewItemSelectionChangedEventArgs)
                    ' SubItems(1) holds the file's full path, so img7 disappears just as its turn
                    ' comes.
                    If e.IsSelected AndAlso e.Item.Text = "img7.tif" Then File.Delete(e.Item.SubItems(1).Text)
                End Sub
            mFolder.cbProcessFiles.PerformClick()
            Assert.Equal("Done. There were 1 Errors.", mSession.Messages.Last)
            ' The table holds only this run's rows, img5 and img6, not the earlier five.
            Assert.Equal(2, mSession.Main.ProcessDataTable.Rows.Count)
            Assert.Contains("Error: File doesnt exist. img7.tif", mFolder.txtLog.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CancelStopsProcessMultipleFiles()
        Using mSession As New Session(Regions)
            mSession.Image("img1.tif", "FILE 1", "B1")
            mSession.Image("img2.tif", "FILE 2", "B2")
            mSession.Image("img3.tif", "FILE 3", "B3")
            ' The folder form is opened by hand here because the handler must be attached before
            ' processing starts.
            mSession.Main.mnuProcess.PerformClick()
            Dim mFolder As frmFolder = mSession.Child(Of frmFolder)()
            AddHandler mFolder.lvFiles.ItemSelectionChanged,
                Sub(sender As Object, e As ListViewItemSelectionChangedEventArgs)
                    ' Cancel is clicked when the second file is selected; that file is still read,
                    ' giving 2 rows, and the third is not.
                    If e.IsSelected AndAlso e.ItemIndex = 1 Then mFolder.cbCancel.PerformClick()
                End Sub
            mFolder.cbProcessFiles.PerformClick()
            ' The file whose turn it was is still read; the one after it is not.
            Assert.Equal("Process Aborted", mSession.Messages.Last)
            Assert.Equal(2, mSession.Main.ProcessDataTable.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AuditResultsShowsTheImagesAndSavesTheRows()
        Using mSession As New Session(Regions)
            mSession.Image("img1.tif", "FILE 1", "B1")
            mSession.Image("img2.tif", "FILE 2", "B2")
            Process(mSession)
            mSession.Main.mnuAudit.PerformClick()
            Dim mAudit As frmAudit = mSession.Child(Of frmAudit)()
            ' After Refresh, the status panel names the file from the grid's first row and first
            ' column.
            mAudit.cbRefresh.PerformClick()
            Assert.Equal(2, CType(mAudit.DataGrid1.DataSource, DataTable).Rows.Count)
            Assert.Equal(mAudit.DataGrid1.Item(0, 0).ToString, mAudit.sbpFile.Text)
            Assert.NotNull(mAudit.PictureBox1.Image)
            ' Both regions are outlined at their top left corners.
            Dim mImage As Bitmap = mSession.Main.FIOCR1.PictureBox.ImageOriginal
            Assert.Equal({Color.Red.ToArgb, Color.Red.ToArgb}, {mImage.GetPixel(10, 10).ToArgb, mImage.GetPixel(10, 140).ToArgb})

            ' A row whose image is gone, then one whose file is no image, hide it; going back to the
            ' first row shows its image again.
            Dim mFirst As Integer = If(mAudit.DataGrid1.Item(0, 0).ToString.EndsWith("img1.tif"), 0, 1)
            Dim mSecond As String = Path.Combine(mSession.Folder, "Samples", "img2.tif")
            File.Delete(mSecond)
            For i As Integer = 1 To 2
                mAudit.DataGrid1.CurrentCell = New DataGridCell(1 - mFirst, i)
                Assert.False(mAudit.PictureBox1.Visible)
                mAudit.DataGrid1.CurrentCell = New DataGridCell(mFirst, i)
                Assert.True(mAudit.PictureBox1.Visible)
                ' In the second pass, img2 exists again but is not an image, so it also hides the
                ' picture and leaves the load error message.
                File.WriteAllText(mSecond, "not an image")
            Next
            Assert.StartsWith("Error loading image.", mSession.Messages.Last)

            mSession.Answer(mAudit.SaveFileDialog1, Path.Combine(mSession.Folder, "run.sav"))
            mAudit.cbSave.PerformClick()
            ' Saving as run.sav writes run.sav2, yet Get Results is given run.sav and still
            ' restores the rows.
            Assert.True(File.Exists(Path.Combine(mSession.Folder, "run.sav2")))
            ' The table is cleared so that the comparison proves the rows came from the file.
            mSession.Main.AuditDataTable = Nothing
            mSession.Answer(mAudit.OpenFileDialog1, Path.Combine(mSession.Folder, "run.sav"))
            mAudit.cbGetResults.PerformClick()
            Assert.Equal(mSession.Main.ProcessDataTable.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray),
                         mSession.Main.AuditDataTable.Rows.Cast(Of DataRow).Select(Function(r) r.ItemArray))

            ' A results file that cannot be read gives a message, and the grid keeps its rows.
            File.WriteAllText(Path.Combine(mSession.Folder, "bad.sav"), "<Results>")
            mSession.Answer(mAudit.OpenFileDialog1, Path.Combine(mSession.Folder, "bad.sav"))
            mAudit.cbGetResults.PerformClick()
            Assert.StartsWith("Error getting Results from File.", mSession.Messages.Last)
            Assert.Equal(2, mSession.Main.AuditDataTable.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ExportResultsWritesTextXmlAndExcel()
        Using mSession As New Session(Regions)
            mSession.Image("img1.tif", "FILE 1", "B1")
            Process(mSession)
            mSession.Main.mnuExport.PerformClick()
            Dim mExport As frmExport = mSession.Child(Of frmExport)()
            Dim mFile As String = Path.Combine(mSession.Folder, "out")

            ' Index 2 gives the ^ delimiter. Export builds the output and Save writes it, so both
            ' clicks are needed each time.
            mExport.cboDelimiter.SelectedIndex = 2
            mExport.cbExport.PerformClick()
            mSession.Answer(mExport.SaveFileDialog1, mFile & ".txt")
            mExport.cbSave.PerformClick()
            Assert.Equal("FILE 1^B1^img1.tif^Batch 7", File.ReadAllText(mFile & ".txt").Trim)

            mExport.rbXML.Checked = True
            mExport.cbExport.PerformClick()
            mSession.Answer(mExport.SaveFileDialog1, mFile & ".xml")
            mExport.cbSave.PerformClick()
            Dim mXml As String = File.ReadAllText(mFile & ".xml")
            Assert.Contains("<Text>FILE 1</Text>", mXml)
            ' The file path column is left out of the exports; only the four region columns
            ' appear.
            Assert.DoesNotContain("FN110558", mXml)

            mExport.rbCSV.Checked = True
            mExport.cbExport.PerformClick()
            mSession.Answer(mExport.SaveFileDialog1, mFile & ".xls")
            mExport.cbSave.PerformClick()
            ' With rbCSV, the .xls file holds a header line and one data line, both tab separated
            ' and each ending in a tab.
            Assert.Equal({"Text" & vbTab & "Code" & vbTab & "Name" & vbTab & "Batch" & vbTab, "FILE 1" & vbTab & "B1" & vbTab & "img1.tif" & vbTab & "Batch 7" & vbTab}, File.ReadAllLines(mFile & ".xls"))
        End Using
    End Sub

End Class
