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
    ''' <summary>
    ''' Set only from FIOCR1.Register, at start-up and after the Register dialog is accepted. It
    ''' stays False when Initialize fails before its last step.
    ''' </summary>
    Public Registered As Boolean = False
    ''' <summary>
    ''' This is the one OCR component every step uses. RegionsChanged points it at PictureBox10,
    ''' ShowOptions edits its filter values, and ProcessOneFile loads each processed file into it,
    ''' replacing the sample image it held.
    ''' </summary>
    Public FIOCR1 As New FIOCR.FIOCR
    ''' <summary>
    ''' ProcessOneFile fills its rows region by region, and CloneDataTable copies it into
    ''' AuditDataTable.
    ''' </summary>
    Public ProcessDataTable As DataTable
    ''' <summary>
    ''' Replaced only by CloneDataTable, with a DataTable.Copy, so changes made to this table never
    ''' reach ProcessDataTable.
    ''' </summary>
    Public AuditDataTable As DataTable
    ' The recognition of one region runs on this thread; Cancel in frmFolder aborts it.
    Public MyThread As Thread
#End Region

#Region "  Form Initialization "
    ''' <summary>
    ''' All steps share one Try, so a failure at any of them skips the rest, including the
    ''' registration check at the end. The list gets its headers and its place on the panel before
    ''' RestoreListView fills it from the configured region file.
    ''' </summary>
    Private Sub Initialize()
        Try
            CM = New Common
            CM.InitializeListView(CM.ParameterList)
            CM.SetListViewHeadersOCR(CM.ParameterList)
            CM.ParameterList.Dock = DockStyle.Fill
            pnlRegions.Controls.Add(CM.ParameterList)
            CM.ParameterList.BringToFront()
            AddHandler CM.ParameterList.SelectedIndexChanged, AddressOf ParameterList_SelectedIndexChanged
            CM.RegionTypeComboBox(cboRegionType)
            For Each mType As Common.BarcodeType In [Enum].GetValues(GetType(Common.BarcodeType))
                cboBarcode.Items.Add(New Common.ComboBoxItem(mType, mType.ToString))
            Next
            ' Gives the combo a selection from the start. Without it, UpdateRegion's cast of
            ' SelectedItem would have no item before a region is shown.
            cboBarcode.SelectedIndex = 0
            CM.RestoreListView(CM.ParameterList, CM.Config.RegionFileName)
            ' Outlines the restored regions on the sample image, if the configured sample file
            ' exists.
            RegionsChanged()
            Registered = FIOCR1.Register(CM.Config.RegistrationCodes, CM.Config.RegistrationCodes2)
        Catch ex As Exception
            MsgBox("Error opening OCR Folder. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the open child of type T, or opens one as an MDI child.
    ''' </summary>
    Private Sub ShowChild(Of T As {Form, New})()
        Try
            ' This is Nothing when no child of type T is open, and the code below then creates
            ' one. An open child is reused, so each menu keeps a single instance of its screen.
            Dim mChild As Form = Me.MdiChildren.OfType(Of T).FirstOrDefault
            ' Every screen keeps itself maximized, so one shows at a time; under Mono a screen left
            ' visible behind takes the front again when it is resized.
            For Each mForm As Form In Me.MdiChildren
                If mForm IsNot mChild Then mForm.Hide()
            Next
            If mChild Is Nothing Then
                mChild = New T
                ' Set before Show so the new form opens inside this window rather than as a
                ' top-level one.
                mChild.MdiParent = Me
            End If
            mChild.Show()
            mChild.Activate()
        Catch ex As Exception
            MsgBox("Error opening screen. " & ex.Message)
        End Try
    End Sub
#End Region

#Region "  Step 1: Regions "
    ''' <summary>
    ''' Rebuilds CM.RegionList from the region list and shows the sample image with every region
    ''' outlined.
    ''' </summary>
    Private Sub RegionsChanged()
        Try
            ' Runs before the sample check, so the regions that ProcessOneFile reads follow the
            ' list even when no sample image exists.
            CM.CreateRegionList(CM.ParameterList)
            If Not File.Exists(CM.Config.SampleFileName) Then Exit Sub
            ' The target is set before loading, because the component draws into it whenever its
            ' image is set.
            FIOCR1.ExtendedPictureBox = PictureBox10
            FIOCR1.LoadPictureBox(CM.Config.SampleFileName)
            ' The getter returns the Bitmap the component holds, so the outlines below are drawn
            ' on the loaded sample itself.
            Dim mImage As Bitmap = FIOCR1.PictureBox.ImageOriginal
            For Each mRegion As Common.RegionParameter In CM.RegionList
                ' Right and bottom are inclusive. A region at X 10 with Width 50 is outlined from
                ' column 10 to column 59.
                CM.SetSquare(mImage, mRegion.X, mRegion.Y, mRegion.X + mRegion.Width - 1, mRegion.Y + mRegion.Height - 1)
            Next
            ' Setting the same Bitmap again makes the component draw it anew, now with the
            ' outlines.
            FIOCR1.PictureBox.ImageOriginal = mImage
            ' Fits the whole image into the panel at the smaller of the two ratios. A 1200 by 1600
            ' image in a 600 by 400 panel is scaled by 0.25, giving 300 by 400.
            FIOCR1.PictureBox.ScaleImage(pnlPicture.Width, pnlPicture.Height)
        Catch ex As Exception
            MsgBox("Error showing the regions. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the fields from the selected region's columns, in RegionColumn order.
    ''' </summary>
    Private Sub ShowRegion()
        ' With no selection the fields keep what they showed.
        If CM.ParameterList.SelectedItems.Count = 0 Then Exit Sub
        Dim mItem As ListViewItem = CM.ParameterList.SelectedItems(0)
        txtName.Text = mItem.SubItems(Common.RegionColumn.NAME).Text
        CM.SetRegionType(cboRegionType, mItem.SubItems(Common.RegionColumn.REGION_TYPE).Text)
        txtDescription.Text = mItem.SubItems(Common.RegionColumn.DESCRIPTION).Text
        ' CInt throws on column text that is not a number, and so does a value outside the
        ' control's range. ParameterList_SelectedIndexChanged turns either into a message, and the
        ' later fields stay unchanged.
        txtX.Value = CInt(mItem.SubItems(Common.RegionColumn.X).Text)
        txtY.Value = CInt(mItem.SubItems(Common.RegionColumn.Y).Text)
        txtWidth.Value = CInt(mItem.SubItems(Common.RegionColumn.WIDTH).Text)
        txtHeight.Value = CInt(mItem.SubItems(Common.RegionColumn.HEIGHT).Text)
        ' The flag columns hold Boolean.ToString text, True or False, as UpdateRegion writes it,
        ' and CBool reads that back.
        chkUpperCase.Checked = CBool(mItem.SubItems(Common.RegionColumn.UPPER_CASE).Text)
        chkLowerCase.Checked = CBool(mItem.SubItems(Common.RegionColumn.LOWER_CASE).Text)
        chkNumeric.Checked = CBool(mItem.SubItems(Common.RegionColumn.NUMERIC).Text)
        chkSpecialCharacters.Checked = CBool(mItem.SubItems(Common.RegionColumn.SPECIAL_CHARACTERS).Text)
        CM.SetBarcodeType(cboBarcode, mItem.SubItems(Common.RegionColumn.BARCODE).Text)
        chkCheckSum.Checked = CBool(mItem.SubItems(Common.RegionColumn.CHECKSUM).Text)
        chkOrientation.Checked = CBool(mItem.SubItems(Common.RegionColumn.ORIENTATION).Text)
        txtCustomText.Text = mItem.SubItems(Common.RegionColumn.CUSTOM_TEXT).Text
    End Sub

    ''' <summary>
    ''' Writes the fields back into the selected region's 16 columns.
    ''' </summary>
    Private Sub UpdateRegion()
        If CM.ParameterList.SelectedItems.Count = 0 Then Exit Sub
        ' The region type is stored as its integer Value, with its description beside it from
        ' GetRegionTypeDesc.
        Dim mType As Integer = CType(cboRegionType.SelectedItem, Common.ComboBoxItem).Value
        ' The order must match the subitem indexes 0 to 15 that ShowRegion reads. The test Session
        ' fills name, type, X, Y, Width, Height, barcode and custom text at 0, 1, 4, 5, 6, 7, 12
        ' and 15. The barcode is stored as its ComboBoxItem Value.
        Dim mValues As String() = {txtName.Text, mType.ToString, CM.GetRegionTypeDesc(cboRegionType, mType), txtDescription.Text, _
            txtX.Value.ToString, txtY.Value.ToString, txtWidth.Value.ToString, txtHeight.Value.ToString, _
            chkUpperCase.Checked.ToString, chkLowerCase.Checked.ToString, chkNumeric.Checked.ToString, chkSpecialCharacters.Checked.ToString, _
            CType(cboBarcode.SelectedItem, Common.ComboBoxItem).Value.ToString, chkCheckSum.Checked.ToString, chkOrientation.Checked.ToString, txtCustomText.Text}
        Dim mItem As ListViewItem = CM.ParameterList.SelectedItems(0)
        ' Overwrites subitems by index, so the item needs all 16 columns. With fewer the loop
        ' throws, and cbUpdateRegion_Click shows that as a message.
        For i As Integer = 0 To mValues.Length - 1
            mItem.SubItems(i).Text = mValues(i)
        Next
        ' Redraws the outlines and rebuilds the region list from the edited item.
        RegionsChanged()
    End Sub

    Private Sub OpenRegionFile()
        OpenFileDialog1.Filter = "Region File(*.rg)|*.rg|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The name goes into the configuration before the restore, so it is the one saved when
            ' the window closes.
            CM.Config.RegionFileName = OpenFileDialog1.FileName
            CM.RestoreListView(CM.ParameterList, CM.Config.RegionFileName)
            RegionsChanged()
        End If
    End Sub

    Private Sub SaveRegionFile()
        SaveFileDialog1.Filter = "Region File(*.rg)|*.rg"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' After saving, OpenRegionFile and Initialize both work from this
            ' Config.RegionFileName.
            CM.Config.RegionFileName = SaveFileDialog1.FileName
            CM.SaveListView(CM.ParameterList, CM.Config.RegionFileName)
        End If
    End Sub

    Private Sub GetSampleImage()
        OpenFileDialog1.Filter = "tif files (*.tif)|*.tif|bmp files (*.bmp)|*.bmp|jpeg files (*.jpeg)|*.jpeg|jpg files (*.jpg)|*.jpg|gif files (*.gif)|*.gif|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A name that does not exist leaves only the region list rebuilt, since RegionsChanged
            ' stops at its file check.
            CM.Config.SampleFileName = OpenFileDialog1.FileName
            RegionsChanged()
        End If
    End Sub
#End Region

#Region "  Dialogs "
    ''' <summary>
    ''' Shows the OCR component's filter values; Apply hands the changed ones back to it.
    ''' </summary>
    Private Sub ShowOptions()
        ' Each field starts from the component's current value, so the dialog shows what the next
        ' recognition would use.
        Dim mOptions As New frmOptions
        mOptions.txtDespeckle.Value = FIOCR1.Despeckle
        mOptions.txtBrightness.Value = FIOCR1.Brightness
        mOptions.txtCharacterHeight.Value = FIOCR1.MaxCharacterHeight
        mOptions.txtCharacterWidth.Value = FIOCR1.MaxCharacterWidth
        mOptions.txtFilterSize.Value = FIOCR1.MaxCharacterSize
        ' Only OK writes back. A cancelled dialog leaves all five values as they were, as
        ' DialogTests checks for Brightness and MaxCharacterHeight.
        If mOptions.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' CInt rounds each field's Decimal half to even, so 2.5 becomes 2.
            FIOCR1.Despeckle = CInt(mOptions.txtDespeckle.Value)
            FIOCR1.Brightness = CInt(mOptions.txtBrightness.Value)
            FIOCR1.MaxCharacterHeight = CInt(mOptions.txtCharacterHeight.Value)
            FIOCR1.MaxCharacterWidth = CInt(mOptions.txtCharacterWidth.Value)
            FIOCR1.MaxCharacterSize = CInt(mOptions.txtFilterSize.Value)
        End If
    End Sub

    ''' <summary>
    ''' Stores the codes entered in frmRegister and has the OCR component check them.
    ''' </summary>
    Private Sub ShowRegister()
        Dim mRegister As New frmRegister
        mRegister.mParent = Me
        If mRegister.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            CM.Config.RegistrationCodes = mRegister.txtRegistrationCodes.Text
            CM.Config.RegistrationCodes2 = mRegister.txtRegistrationCodes2.Text
            ' The codes are saved before the check, so they are kept even when Register refuses
            ' them.
            CM.ConfigSerialize()
            ' Registered follows the latest check, so a refused code turns it False even if it was
            ' True before.
            Registered = FIOCR1.Register(CM.Config.RegistrationCodes, CM.Config.RegistrationCodes2)
        End If
    End Sub
#End Region

#Region "  Results "
    ''' <summary>
    ''' Gives the audit table a copy of the processed table.
    ''' </summary>
    Public Sub CloneDataTable()
        ' Without a processed table the audit table keeps what it held.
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
        ' Loads the file once, then reads the regions in the order of CM.RegionList. Each region
        ' runs on a new thread that is waited for before the next starts, so only one region is
        ' read at a time. The first failing region ends the file, and columns written before it
        ' stay in pRow. The progress bar moves one step for each region read.
        Try
            ' A file that cannot be opened as an image fails here and reaches the outer Catch,
            ' which reports the message without a region name.
            FIOCR1.LoadPictureBox(pFileName)
            ' The full path is written before any region, so it is set even when a region fails.
            pRow(CM.UNIQUE_NAME) = pFileName
            For Each mRegion As Common.RegionParameter In CM.RegionList
                Dim mText As String = ""
                ' Both are written by the worker and read only after Join has returned True, once
                ' the thread has ended.
                Dim mError As Exception = Nothing
                MyThread = New Thread(Sub()
                                          Try
                                              mText = ReadRegion(mRegion, pFileName, pDelimiter)
                                          Catch ex As Exception
                                              ' An abort raises ThreadAbortException in the
                                              ' worker. It is recorded here before the runtime
                                              ' rethrows it, so a cancelled region ends the file
                                              ' with False.
                                              mError = ex
                                          End Try
                                      End Sub)
                MyThread.Start()
                ' Lets Cancel and the screens run while the region is read.
                While Not MyThread.Join(10)
                    ' Join(10) returns False while the worker still runs, so messages are pumped
                    ' about every 10 ms until it ends. Clicks handled here run in the middle of
                    ' this method.
                    Application.DoEvents()
                End While
                If mError IsNot Nothing Then
                    ' For example, a region named Total failing with "tesseract failed with exit
                    ' code 1" gives "Total: tesseract failed with exit code 1".
                    pMessage = mRegion.RegionName & ": " & mError.Message
                    Return False
                End If
                ' pRow needs a column named after each region. A missing one throws, and the outer
                ' Catch returns False.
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
                    ' Splitting on both CR and LF with empty entries removed drops CRLF pairs and
                    ' blank lines. "AB", CRLF, CRLF, "CD" with delimiter "|" gives "AB|CD".
                    Return String.Join(pDelimiter, mText.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries))
                Case Common.RegionType.BARCODE
                    ' Gives an empty string when ZXing finds no barcode in the area.
                    Return FIOCR1.ReadBarcode(.X, .Y, .Width, .Height, .Barcode, .CheckSum, .Orientation)
                Case Common.RegionType.FILENAME
                    ' Only the name is returned, so /scans/a.tif gives a.tif. FOLDERFILENAME below
                    ' gives the whole path.
                    Return Path.GetFileName(pFileName)
                Case Common.RegionType.FOLDERFILENAME
                    Return pFileName
                Case Common.RegionType.CUSTOM
                    ' The same text for every file.
                    Return .Custom_Text
            End Select
        End With
        ' A region type not matched above reads as an empty string.
        Return ""
    End Function
#End Region

#Region "  Form Event Handlers "
    Private Sub BribeDor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Initialize()
    End Sub

    ''' <summary>
    ''' Saves the configuration, with the region and sample file names set during the session. A
    ''' failure only shows a message, and the window still closes because Cancel is never set.
    ''' </summary>
    Private Sub BribeDor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            CM.ConfigSerialize()
        Catch ex As Exception
            MsgBox("Error saving the configuration. " & ex.Message)
        End Try
    End Sub
#End Region

#Region "  Control Handlers "
    ''' <summary>
    ''' Attached by AddHandler in Initialize, because the list is not a field of this form that
    ''' Handles could name.
    ''' </summary>
    Private Sub ParameterList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ShowRegion()
        Catch ex As Exception
            MsgBox("Error showing the region. " & ex.Message)
        End Try
    End Sub

    Private Sub cbAddRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAddRegion.Click
        ' Each change to the list is followed by RegionsChanged, so the outlines and the region
        ' list match it.
        CM.AddDefaultRegion(CM.ParameterList)
        RegionsChanged()
    End Sub

    Private Sub cbDeleteRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDeleteRegion.Click
        CM.DeleteListViewItem(CM.ParameterList)
        RegionsChanged()
    End Sub

    Private Sub cbMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMoveUp.Click
        CM.MoveListViewItem(CM.ParameterList, True)
        RegionsChanged()
    End Sub

    Private Sub cbMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMoveDown.Click
        CM.MoveListViewItem(CM.ParameterList, False)
        RegionsChanged()
    End Sub

    Private Sub cbUpdateRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbUpdateRegion.Click
        Try
            UpdateRegion()
        Catch ex As Exception
            MsgBox("Error updating the region. " & ex.Message)
        End Try
    End Sub
#End Region

#Region "  Menu Handlers "
    Private Sub mnuProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProcess.Click
        ' ShowChild hides screens rather than closing them, so a screen keeps its contents when
        ' the user switches away and back.
        ShowChild(Of frmFolder)()
    End Sub

    Private Sub mnuAudit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAudit.Click
        ShowChild(Of frmAudit)()
    End Sub

    Private Sub mnuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExport.Click
        ShowChild(Of frmExport)()
    End Sub

    Private Sub mnuOpenRegions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenRegions.Click
        Try
            OpenRegionFile()
        Catch ex As Exception
            MsgBox("Error opening the region file. " & ex.Message)
        End Try
    End Sub

    Private Sub mnuSaveRegions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveRegions.Click
        Try
            SaveRegionFile()
        Catch ex As Exception
            MsgBox("Error saving the region file. " & ex.Message)
        End Try
    End Sub

    Private Sub mnuSampleImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSampleImage.Click
        Try
            GetSampleImage()
        Catch ex As Exception
            MsgBox("Error opening the sample image. " & ex.Message)
        End Try
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        Try
            ShowOptions()
        Catch ex As Exception
            MsgBox("Error opening Options. " & ex.Message)
        End Try
    End Sub

    Private Sub mnuRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegister.Click
        Try
            ShowRegister()
        Catch ex As Exception
            MsgBox("Error registering. " & ex.Message)
        End Try
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Try
            Dim mAbout As New frmAbout
            mAbout.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("Error opening About. " & ex.Message)
        End Try
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Closing the window raises Closing, which saves the configuration.
        Me.Close()
    End Sub
#End Region

End Class
