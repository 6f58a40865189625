' Shared helpers for a tool that reads text from regions of images; the code's own comments call
' the results OCR results. The helpers load and save an XML settings file, set up and edit the
' WinForms lists that hold region definitions and image files, and size grid columns. A region row
' is 16 string subitems in RegionColumn order: CreateRegionList parses these rows into RegionList,
' and CreateDataTable then builds one string column per region after a leading key column. Config
' is loaded or created once in the constructor, and helpers such as GetDelimiter change it only in
' memory, so ConfigSerialize must be called to keep those changes. Lists are saved to and restored
' from XML through a DataSet table whose name both sides must agree on.
Option Explicit On 
Imports System.Data
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Windows.Forms

Public Class Common
    ''' <summary>
    ''' Name given to the table that CreateDataTable builds.
    ''' </summary>
    Public DATATABLE_NAME As String = "BribeDor"
    ''' <summary>
    ''' Name of the first column in CreateDataTable's table; AutoSizeCol sets column 0 to width 0,
    ''' so this key column is not shown.
    ''' </summary>
    Public UNIQUE_NAME As String = "FN110558"
    ''' <summary>
    ''' SetSquare stops each side after the row or column that pushes its counter past this value,
    ''' so every side is THICKNESS + 1 pixels thick (8 here).
    ''' </summary>
    Private THICKNESS As Integer = 7
    Public ParameterList As New System.Windows.Forms.ListView
    ''' <summary>
    ''' Holds RegionParameter objects, one per region row and in row order; CreateRegionList fills
    ''' it and CreateDataTable reads it.
    ''' </summary>
    Public RegionList As New ArrayList
    Public Config As ConfigurationClass
    Private mConfigurationFileName As String
    ''' <summary>
    ''' The settings file is config.ini in the process's current working directory at construction
    ''' time; it holds XML despite its extension. If the file is missing, the defaults from
    ''' ConfigurationClass's field initialisers are written at once, so later loads find a file.
    ''' </summary>
    Public Sub New()
        ' Set file names
        mConfigurationFileName = Directory.GetCurrentDirectory.ToString.Trim & "\config.ini"
        Config = New ConfigurationClass
        If File.Exists(mConfigurationFileName) Then
            ConfigDeserialize()
        Else
            ConfigDefault()
            ConfigSerialize()
        End If
    End Sub
    Private Sub ConfigDefault()
        Try
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' FileMode.Create truncates any existing file. Any failure is rethrown as
    ''' ExecutionEngineException with a fixed message, so the original exception's details are not
    ''' passed on.
    ''' </summary>
    Public Sub ConfigSerialize()
        Dim Stream As FileStream
        Dim formatter As XmlSerializer
        Dim ex As Exception

        Try
            Stream = New FileStream(mConfigurationFileName, FileMode.Create)
            formatter = New XmlSerializer(GetType(ConfigurationClass))
            formatter.Serialize(Stream, Me.Config)
        Catch ex
            Throw New System.ExecutionEngineException("Error: unable to create config file")
        Finally
            ' Stream stays Nothing when the FileStream constructor itself fails, hence the check
            ' before Close.
            If Not Stream Is Nothing Then Stream.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Replaces Config with a new object, so a reference to the old Config held elsewhere stops
    ''' tracking the settings. XmlSerializer keeps field-initialiser defaults for any field missing
    ''' from the file, so older files still load. The function sets no return value, so callers get
    ''' Nothing.
    ''' </summary>
    Public Function ConfigDeserialize()
        Dim Stream As FileStream
        Dim formatter As XmlSerializer
        Dim ex As Exception

        Try
            ' Recreates the file from the current Config if it has vanished since the constructor
            ' checked.
            If Not File.Exists(mConfigurationFileName) Then ConfigSerialize()
            Stream = New FileStream(mConfigurationFileName, FileMode.Open)
            formatter = New XmlSerializer(GetType(ConfigurationClass))
            Config = CType(formatter.Deserialize(Stream), ConfigurationClass)
        Catch ex
            Throw New System.ExecutionEngineException("Error: unable to open config file")
        Finally
            If Not Stream Is Nothing Then Stream.Close()
        End Try
    End Function
    ''' <summary>
    ''' Writes one string column per list column, named by position, into a table whose name
    ''' RestoreListView looks up. Each row copies exactly subitems 0 to 15, as set up by
    ''' SetListViewHeadersOCR and AddDefaultRegion. An item with fewer subitems throws here, and a
    ''' list with fewer than 16 columns fails inside AddRowToTable. Errors are shown in a message
    ''' box and not rethrown.
    ''' </summary>
    Public Sub SaveListView(ByRef pList As System.Windows.Forms.ListView, ByVal pFileName As String)
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim x As Integer
        Dim dc As ListViewItem
        Dim dr() As Object
        Try
            dt = ds.Tables.Add("www.BribeDor.com")
            ' Add the columns to the table
            For x = 0 To pList.Columns.Count - 1
                dt.Columns.Add("EvdeLor_" & x.ToString, System.Type.GetType("System.String"))
            Next

            ' Add the data from the listview to the table.
            For x = 0 To pList.Items.Count - 1
                dc = pList.Items(x)
                ' The array is passed whole as the ParamArray, so element i lands in column i.
                dr = New Object() {dc.SubItems(0).Text, dc.SubItems(1).Text, dc.SubItems(2).Text, dc.SubItems(3).Text, dc.SubItems(4).Text, dc.SubItems(5).Text, dc.SubItems(6).Text, dc.SubItems(7).Text, dc.SubItems(8).Text, dc.SubItems(9).Text, dc.SubItems(10).Text, dc.SubItems(11).Text, dc.SubItems(12).Text, dc.SubItems(13).Text, dc.SubItems(14).Text, dc.SubItems(15).Text}
                ' The Boolean result is ignored; a row that fails to add is simply left out of the
                ' file.
                AddRowToTable(dt, dr)
                dc = Nothing
            Next
            ds.WriteXml(pFileName)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ' The following is used to add a row of data to the datatable.
    Private Function AddRowToTable(ByRef dt As DataTable, ByVal ParamArray DRows() As Object) As Boolean
        Dim intLoop As Short
        Dim aRow As DataRow

        Try
            aRow = dt.NewRow
            'loop through our Data Objects and add them to the table
            For intLoop = 0 To UBound(DRows)
                aRow(intLoop) = DRows(intLoop)
            Next
            dt.Rows.Add(aRow)
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the list from a file written by SaveListView: column 0 becomes the item text and
    ''' each later column a subitem, in table order. Every exception is swallowed. A missing file
    ''' leaves the list untouched; a file without the expected table throws after Clear, which
    ''' leaves the list empty.
    ''' </summary>
    Public Sub RestoreListView(ByRef pList As System.Windows.Forms.ListView, ByVal pFileName As String)
        Dim ds As New DataSet
        Dim t As DataTable
        Dim x As Integer
        Dim y As Integer
        Dim r As DataRow
        Try
            ' Get the file
            Dim settings As New XmlReaderSettings
            ' DTD processing is refused and no resolver is given, so the file cannot pull in
            ' external entities or documents.
            settings.DtdProcessing = DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            Using reader As XmlReader = XmlReader.Create(pFileName, settings)
                ds.ReadXml(reader)
            End Using
            t = ds.Tables("www.BribeDor.com")
            pList.Items.Clear()
            ' Add the data from the datatable into the listview
            For x = 0 To t.Rows.Count - 1
                r = t.Rows(x)
                pList.Items.Add(r.Item(0))
                For y = 1 To t.Columns.Count - 1
                    pList.Items(x).SubItems.Add(r.Item(y))
                Next y
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Paints a red frame inside the rectangle from (X0,Y0) to (X1,Y1), both corners included, by
    ''' filling bands from the top, bottom, left and right edges inward. Example: for Y0=10 and
    ''' Y1=100 the top band covers rows 10 to 17. A side shorter than 16 pixels gets filled
    ''' completely. Every point must lie inside the bitmap, or SetPixel throws.
    ''' </summary>
    Public Sub SetSquare(ByRef pBitmap As Bitmap, ByVal X0 As Integer, ByVal Y0 As Integer, ByVal X1 As Integer, ByVal Y1 As Integer)
        Dim I As Integer
        Dim J As Integer
        Dim hh As Integer = 0
        Dim mColor As Color = Color.Red
        For J = Y0 To Y1
            For I = X0 To X1
                pBitmap.SetPixel(I, J, mColor)
            Next
            hh = hh + 1
            If hh > THICKNESS Then Exit For
        Next
        hh = 0
        For J = Y1 To Y0 Step -1
            For I = X0 To X1
                pBitmap.SetPixel(I, J, mColor)
            Next
            hh = hh + 1
            If hh > THICKNESS Then Exit For
        Next
        hh = 0
        For I = X0 To X1
            For J = Y0 To Y1
                pBitmap.SetPixel(I, J, mColor)
            Next
            hh = hh + 1
            If hh > THICKNESS Then Exit For
        Next
        hh = 0
        For I = X1 To X0 Step -1
            For J = Y0 To Y1
                pBitmap.SetPixel(I, J, mColor)
            Next
            hh = hh + 1
            If hh > THICKNESS Then Exit For
        Next
    End Sub
    ''' <summary>
    ''' Returns its results through the ByRef strings. For example, a 96 dpi 800 by 600 image gives
    ''' "96x96" and "800x600". pSize is SizeF.ToString, in the form {Width=..., Height=...}.
    ''' </summary>
    Public Sub GetAttributes(ByVal pBitmap As Bitmap, ByRef pDPI As String, ByRef pPixels As String, ByRef pSize As String, ByRef pType As String)
        pDPI = pBitmap.HorizontalResolution.ToString & "x" & pBitmap.VerticalResolution.ToString
        pPixels = pBitmap.Size.Width.ToString & "x" & pBitmap.Size.Height.ToString
        pSize = pBitmap.PhysicalDimension.ToString
        If pBitmap.RawFormat.Equals(ImageFormat.Bmp) Then
            pType = "BMP"
        ElseIf pBitmap.RawFormat.Equals(ImageFormat.Gif) Then
            pType = "GIF"
        ElseIf pBitmap.RawFormat.Equals(ImageFormat.Jpeg) Then
            pType = "JPG"
        ElseIf pBitmap.RawFormat.Equals(ImageFormat.Tiff) Then
            pType = "TIF"
        Else
            ' A format other than the four above gets the uppercased text of its
            ' ImageFormat.ToString.
            pType = pBitmap.RawFormat.ToString.ToUpper
        End If
    End Sub
    ''' <summary>
    ''' Items are appended, not replaced, so this runs once per box. Their order fixes the meaning
    ''' of Config.DelimeterType (0 comma, 1 tab, 2 custom); a stored value outside 0 to 2 makes the
    ''' SelectedIndex assignment throw.
    ''' </summary>
    Public Sub SetDelimiters(ByVal pList As System.Windows.Forms.ComboBox)
        pList.Items.Add("Comma Delimiters")
        pList.Items.Add("Tab Delimiters")
        pList.Items.Add("Custom Delimiters")
        pList.SelectedIndex = Config.DelimeterType
    End Sub
    Public Sub SetExtentions(ByVal pList As System.Windows.Forms.ComboBox)
        pList.Items.Add("BMP")
        pList.Items.Add("GIF")
        pList.Items.Add("JPG")
        pList.Items.Add("JPEG")
        pList.Items.Add("TIF")
        pList.Items.Add("TIFF")
        Dim mIndex As Integer
        ' FindString is a case-insensitive prefix search that returns the first hit. "TIF"
        ' therefore selects TIF, not TIFF, and "jpe" selects JPEG. No hit falls back to BMP at
        ' index 0.
        mIndex = pList.FindString(Config.FileExtension)
        If mIndex >= 0 Then
            pList.SelectedIndex = mIndex
        Else
            pList.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Positions of subitems in the image-file list filled by SetFolderFiles and headed by
    ''' SetListViewHeadersOCR2.
    ''' </summary>
    Public Enum Results ' Results
        FILE_NAME = 0 ' 1 - Results File Name
        FOLDER_FILE_NAME = 1 ' 2 - Results Folder\File Name
        STATUS = 2 '3 - Status
        DPI = 3 '4 - DPI
        PIXELS = 4 ' 5 - Pixels (Width xHeight)
        SIZE = 5 ' 6 - Size
        TYPE = 6 ' 7 - Image Type BMP, TIF, GIF or JPG
        RESULTS = 7 '8 - OCR Results
    End Enum

    ''' <summary>
    ''' Positions of the 16 subitems in a region row. SetListViewHeadersOCR, AddDefaultRegion,
    ''' CreateRegionList and SaveListView's fixed 16 values all follow this order.
    ''' </summary>
    Public Enum RegionColumn
        NAME = 0
        REGION_TYPE = 1 ' 2 - Used by UI
        REGION_TYPE_DESC = 2 ' 3 - Saved to pref file
        DESCRIPTION = 3 ' 4 - Description
        X = 4 ' 5 - X Location
        Y = 5 ' 6 - Y Location
        WIDTH = 6 ' 7 - Width
        HEIGHT = 7 ' 8 - height
        UPPER_CASE = 8 ' 9 - Upper Case
        LOWER_CASE = 9 ' 10 - Lower Case
        NUMERIC = 10 ' 11 - Numeric
        SPECIAL_CHARACTERS = 11 ' 12 - Special Characters
        BARCODE = 12 ' 13 - Barcode Formats
        CHECKSUM = 13 ' 14 - Barcode Checksum
        ORIENTATION = 14 ' 15 - Barcode Orientation
        CUSTOM_TEXT = 15 ' 16 - Custom Text
    End Enum

    ''' <summary>
    ''' Values start at 1. AddDefaultRegion stores 0, which CreateRegionList casts to this enum
    ''' without a check.
    ''' </summary>
    Public Enum BarcodeType
        CODE39 = 1
        CODE39_EXTENDED = 2
        CODE128 = 3
        STANDARD_2OF5 = 4
        INTERLEAVED_20F5 = 5
        CODE93 = 6
        CODABAR = 7
        EAN_13 = 8
        UPC_A = 9
    End Enum
    Public Enum RegionType
        ASCII_TEXT = 1
        BARCODE = 2
        FILENAME = 3
        FOLDERFILENAME = 4
        CUSTOM = 5
    End Enum
    ''' <summary>
    ''' Each entry keeps its numeric RegionType in Value and shows Description through
    ''' ComboBoxItem.ToString. The lookup helpers below depend on every item being a ComboBoxItem.
    ''' </summary>
    Public Sub RegionTypeComboBox(ByVal pList As System.Windows.Forms.ComboBox)
        pList.Items.Clear()
        pList.Items.Add(New ComboBoxItem(RegionType.ASCII_TEXT, "ASCII Text"))
        pList.Items.Add(New ComboBoxItem(RegionType.BARCODE, "Barcode"))
        pList.Items.Add(New ComboBoxItem(RegionType.FILENAME, "File Name"))
        pList.Items.Add(New ComboBoxItem(RegionType.FOLDERFILENAME, "Folder\File Name"))
        pList.Items.Add(New ComboBoxItem(RegionType.CUSTOM, "Custom Text"))
    End Sub
    ''' <summary>
    ''' Linear search by Value, returning "" when nothing matches. An item that is not a
    ''' ComboBoxItem makes the cast throw.
    ''' </summary>
    Public Function GetRegionTypeDesc(ByVal pList As System.Windows.Forms.ComboBox, ByVal pValue As Integer) As String
        Dim mComboItem As ComboBoxItem
        Dim mCount As Integer
        Dim i As Integer
        mCount = pList.Items.Count
        For i = 0 To mCount - 1
            mComboItem = CType(pList.Items.Item(i), ComboBoxItem)
            If mComboItem.Value = pValue Then
                Return mComboItem.Description
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' pValue is text from a list cell, such as "1", and CDbl parses it. Non-numeric text throws
    ''' InvalidCastException; a number with no matching item leaves the selection as it was.
    ''' </summary>
    Public Sub SetRegionType(ByVal pList As System.Windows.Forms.ComboBox, ByVal pValue As String)
        Dim mComboItem As ComboBoxItem
        Dim mCount As Integer
        Dim i As Integer
        mCount = pList.Items.Count
        For i = 0 To mCount - 1
            mComboItem = CType(pList.Items.Item(i), ComboBoxItem)
            If mComboItem.Value = CDbl(pValue) Then
                pList.SelectedIndex = i
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same search as SetRegionType. The box must be filled with ComboBoxItem entries whose Value
    ''' is a BarcodeType, and text that CDbl cannot parse throws.
    ''' </summary>
    Public Sub SetBarcodeType(ByVal pList As System.Windows.Forms.ComboBox, ByVal pValue As String)
        Dim mComboItem As ComboBoxItem
        Dim mCount As Integer
        Dim i As Integer
        mCount = pList.Items.Count
        For i = 0 To mCount - 1
            mComboItem = CType(pList.Items.Item(i), ComboBoxItem)
            If mComboItem.Value = CDbl(pValue) Then
                pList.SelectedIndex = i
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' The choice follows the box's displayed text, not its index. Any text other than the two
    ''' fixed captions, including Custom Delimiters, uses pText. Example: with Tab Delimiters
    ''' chosen, Delimiter and DelimeterCustom both become a tab character and DelimeterType becomes
    ''' 1. Config changes only in memory.
    ''' </summary>
    Public Function GetDelimiter(ByVal pList As System.Windows.Forms.ComboBox, ByVal pText As String) As String
        Dim mDelimeter As String
        ' This starting value is always overwritten by the Select Case below.
        mDelimeter = Config.Delimiter
        Select Case pList.Text
            Case "Comma Delimiters"
                mDelimeter = ","
            Case "Tab Delimiters"
                mDelimeter = vbTab
            Case Else
                mDelimeter = pText
        End Select
        Config.Delimiter = mDelimeter
        Config.DelimeterType = pList.SelectedIndex
        Config.DelimeterCustom = mDelimeter
        Return mDelimeter
    End Function
#Region "Setup List View"
    Public Sub AutoSizeTable(ByRef pGrid As DataGrid)
        Dim x As Integer
        ' DataSource must be a DataTable and TableStyles(0) must hold a style for each column, or
        ' the cast or index throws.
        ' Mono's grid keeps the style and the selected rows of the table it showed before: a new
        ' table then gets no columns, and rows added to it are not shown. Binding the style and
        ' the table again mends both.
        If pGrid.TableStyles(0).GridColumnStyles.Count = 0 Then
            Dim mStyle As DataGridTableStyle = pGrid.TableStyles(0)
            pGrid.TableStyles.Remove(mStyle)
            pGrid.TableStyles.Add(mStyle)
        End If
        Dim mSource As Object = pGrid.DataSource
        pGrid.DataSource = Nothing
        pGrid.DataSource = mSource
        For x = 0 To CType(pGrid.DataSource, DataTable).Columns.Count - 1
            AutoSizeCol(pGrid, x)
        Next
    End Sub
    ''' <summary>
    ''' Measures each cell's text in the grid's font with a 500-pixel layout width and adds 5 pixels
    ''' of padding, so a column widens to at most about 505. Example: a widest cell of 120.4 pixels
    ''' becomes 125.4, and CInt gives 125. The column is set only when that beats
    ''' PreferredColumnWidth, so columns are never narrowed. Column 0, the key column, is hidden
    ''' with width 0.
    ''' </summary>
    Public Sub AutoSizeCol(ByRef pGrid As DataGrid, ByVal pColumn As Integer)
        Dim intCount As Integer
        Dim intTotalReturn As Single
        Dim intRows As Integer
        Dim grfx As Graphics
        Dim sizeF As Drawing.SizeF

        intTotalReturn = 0
        intRows = CType(pGrid.DataSource, DataTable).Rows.Count
        ' The Graphics object comes from the grid's window handle so measurements match its
        ' screen, and it is disposed right after the loop.
        grfx = Graphics.FromHwnd(pGrid.Handle)
        Dim fmt As New StringFormat(StringFormat.GenericDefault)

        For intCount = 0 To intRows - 1
            sizeF = grfx.MeasureString(pGrid.Item(intCount, pColumn).ToString, pGrid.Font, 500, fmt)
            If sizeF.Width > intTotalReturn Then
                intTotalReturn = sizeF.Width
            End If
        Next
        grfx.Dispose()
        intTotalReturn = intTotalReturn + 5

        If pColumn = 0 Then
            pGrid.TableStyles(0).GridColumnStyles(pColumn).Width = 0
        Else
            If intTotalReturn > pGrid.PreferredColumnWidth Then
                pGrid.TableStyles(0).GridColumnStyles(pColumn).Width = CInt(intTotalReturn)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Column order is the key column first, then one column per RegionList entry in list order, so
    ''' CreateRegionList must run first to bring the region names up to date.
    ''' </summary>
    Public Function CreateDataTable() As DataTable
        Dim mDataTable As New DataTable(DATATABLE_NAME)
        Dim mRegion As RegionParameter
        Dim mColumnName As String
        Dim mDataColumn As DataColumn
        Dim mCount As Integer
        Dim i As Integer
        mCount = RegionList.Count
        Try
            ' Setup column used for looking up in the view
            mDataColumn = New DataColumn
            mDataColumn.DataType = System.Type.GetType("System.String")
            mDataColumn.ColumnName = UNIQUE_NAME
            mDataTable.Columns.Add(mDataColumn)
            ' Region names become column names, so two regions with the same name, or one named
            ' UNIQUE_NAME, raise DuplicateNameException, which the handler passes on.
            For i = 0 To mCount - 1
                mRegion = CType(RegionList(i), RegionParameter)
                mColumnName = mRegion.RegionName
                mDataColumn = New DataColumn
                mDataColumn.DataType = System.Type.GetType("System.String")
                mDataColumn.ColumnName = mColumnName
                mDataTable.Columns.Add(mDataColumn)
            Next
            Return mDataTable
        Catch ex As Exception

            Throw
        End Try
    End Function
    ''' <summary>
    ''' Lists the files of Config.FolderName whose full path, uppercased, contains "." plus the
    ''' extension anywhere. With TIF, both a.tif and a.tiff match. Each item gets the file name, the
    ''' full path and 7 blank result cells. A missing folder leaves the list empty.
    ''' </summary>
    Public Sub SetFolderFiles(ByRef pList As System.Windows.Forms.ListView)
        Dim mFiles As String()
        Dim mFile As String
        Dim mNewItem As ListViewItem
        pList.Items.Clear()
        ' select folder
        If Directory.Exists(Config.FolderName) = False Then
            Exit Sub
        End If
        mFiles = Directory.GetFiles(Config.FolderName)
        For Each mFile In mFiles
            If mFile.ToUpper.IndexOf("." & Config.FileExtension.ToUpper) > 0 Then
                mNewItem = New ListViewItem(System.IO.Path.GetFileName(mFile))
                mNewItem.SubItems.Add(mFile)
                mNewItem.SubItems.Add("")
                mNewItem.SubItems.Add("")
                mNewItem.SubItems.Add("")
                mNewItem.SubItems.Add("")
                mNewItem.SubItems.Add("")
                mNewItem.SubItems.Add("")
                mNewItem.SubItems.Add("")
                pList.Items.Add(mNewItem)
            End If
            ' Runs on each pass, so the first item is selected as soon as one exists.
            If pList.Items.Count > 0 Then pList.Items(0).Selected = True
        Next
    End Sub
    ''' <summary>
    ''' Clears RegionList and rebuilds it from the rows in order. Every row needs 16 subitems whose
    ''' text parses: numbers for type, position, size and barcode, and True or False (any case) for
    ''' the flags. A bad cell throws here and leaves RegionList holding only the rows before it.
    ''' </summary>
    Public Sub CreateRegionList(ByVal pList As System.Windows.Forms.ListView)
        Dim mCount As Integer
        Dim mItem As ListViewItem
        Dim mRegion As RegionParameter
        Dim i As Integer
        mCount = pList.Items.Count
        RegionList.Clear()
        For i = 0 To mCount - 1
            mItem = pList.Items(i)
            mRegion = New RegionParameter
            mRegion.RegionName = mItem.SubItems(RegionColumn.NAME).Text
            mRegion.RegionType = CType(Convert.ToInt32(mItem.SubItems(RegionColumn.REGION_TYPE).Text), RegionType)
            mRegion.RegionType_Desc = mItem.SubItems(RegionColumn.REGION_TYPE_DESC).Text
            mRegion.Region_Desc = mItem.SubItems(RegionColumn.DESCRIPTION).Text
            mRegion.X = Convert.ToInt32(mItem.SubItems(RegionColumn.X).Text)
            mRegion.Y = Convert.ToInt32(mItem.SubItems(RegionColumn.Y).Text)
            mRegion.Width = Convert.ToInt32(mItem.SubItems(RegionColumn.WIDTH).Text)
            mRegion.Height = Convert.ToInt32(mItem.SubItems(RegionColumn.HEIGHT).Text)
            mRegion.Upper_Case = Convert.ToBoolean(mItem.SubItems(RegionColumn.UPPER_CASE).Text)
            mRegion.Lower_Case = Convert.ToBoolean(mItem.SubItems(RegionColumn.LOWER_CASE).Text)
            mRegion.Numeric = Convert.ToBoolean(mItem.SubItems(RegionColumn.NUMERIC).Text)
            mRegion.Special_Characters = Convert.ToBoolean(mItem.SubItems(RegionColumn.SPECIAL_CHARACTERS).Text)
            mRegion.Barcode = CType(Convert.ToInt32(mItem.SubItems(RegionColumn.BARCODE).Text), BarcodeType)
            mRegion.CheckSum = Convert.ToBoolean(mItem.SubItems(RegionColumn.CHECKSUM).Text)
            mRegion.Orientation = Convert.ToBoolean(mItem.SubItems(RegionColumn.ORIENTATION).Text)
            mRegion.Custom_Text = mItem.SubItems(RegionColumn.CUSTOM_TEXT).Text
            RegionList.Add(mRegion)
        Next
    End Sub

    ''' <summary>
    ''' Clears columns as well as items, so a header setup call must follow before any rows are
    ''' added.
    ''' </summary>
    Public Sub InitializeListView(ByVal pListView As System.Windows.Forms.ListView)
        pListView.View = View.Details
        pListView.GridLines = True
        pListView.FullRowSelect = True
        pListView.BorderStyle = BorderStyle.FixedSingle
        pListView.LabelWrap = False
        pListView.MultiSelect = False
        pListView.Scrollable = True
        pListView.Items.Clear()
        pListView.Columns.Clear()
    End Sub
    ''' <summary>
    ''' Only the exact string "LEFT" gives left alignment; anything else aligns right. Width 0 hides
    ''' a column, but it still holds its subitem values.
    ''' </summary>
    Public Sub CreateListViewColumnHeader(ByVal pListView As ListView, ByVal pText As String, ByVal pAlignment As String, ByVal pSize As Integer)
        Dim ch As ColumnHeader
        ch = New ColumnHeader()
        ch.Text = pText
        If pAlignment = "LEFT" Then
            ch.TextAlign = HorizontalAlignment.Left
        Else
            ch.TextAlign = HorizontalAlignment.Right
        End If
        ch.Width = pSize
        pListView.Columns.Add(ch)

    End Sub
    ''' <summary>
    ''' Sets the 16 region columns in RegionColumn order; only Region, Type and Description are
    ''' visible, and the rest hold data for CreateRegionList.
    ''' </summary>
    Public Sub SetListViewHeadersOCR(ByVal pListView As ListView)
        CreateListViewColumnHeader(pListView, "Region", "LEFT", 50)
        CreateListViewColumnHeader(pListView, "TypeID", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Type", "LEFT", 80)
        CreateListViewColumnHeader(pListView, "Description", "LEFT", 300)
        CreateListViewColumnHeader(pListView, "X", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Y", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Width", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Height", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Upper", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Lower", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Numeric", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Special", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Barcode", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "CheckSum", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Orientation", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Text", "LEFT", 0)
    End Sub
    ''' <summary>
    ''' The hidden FolderFileName column holds the full path that SetFolderFiles stores.
    ''' </summary>
    Public Sub SetListViewHeadersOCR2(ByVal pListView As ListView)
        CreateListViewColumnHeader(pListView, "File", "LEFT", 110)
        CreateListViewColumnHeader(pListView, "FolderFileName", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Status", "LEFT", 45)
        CreateListViewColumnHeader(pListView, "DPI", "LEFT", 60)
        CreateListViewColumnHeader(pListView, "Pixels", "LEFT", 80)
        CreateListViewColumnHeader(pListView, "Size", "LEFT", 0)
        CreateListViewColumnHeader(pListView, "Image Type", "LEFT", 0)
    End Sub
    ''' <summary>
    ''' With nothing selected, the first call only selects item 0 and deletes nothing. After a
    ''' deletion, item 0 is selected again rather than the removed row's neighbour.
    ''' </summary>
    Public Sub DeleteListViewItem(ByRef lv As System.Windows.Forms.ListView)
        Dim lvi As ListViewItem
        ' No Rows to Delete
        If lv.Items.Count = 0 Then
            Exit Sub
        End If
        ' No Rows Selected
        If lv.SelectedItems.Count = 0 Then
            lv.Items(0).Selected = True
            Exit Sub
        End If
        ' Delete row
        lvi = lv.SelectedItems(0)
        lvi.Remove()
        ' There must be a selected item
        If lv.Items.Count > 0 Then
            lvi = lv.Items(0)
            lvi.Selected = True
        End If
    End Sub
    ''' <summary>
    ''' Returns the lowest "RegionN" with N from 1 whose name, trimmed, matches no row. Example:
    ''' rows Region1 and Region3 give Region2. With no rows the inner loop never runs, so the result
    ''' stays "Region0". The search stops at 100, so Region100 comes back even when it is taken.
    ''' </summary>
    Public Function FindNameListView(ByRef lv As System.Windows.Forms.ListView) As String
        Dim Flag As Boolean = True
        Dim I As Integer = 0
        Dim lvi As System.Windows.Forms.ListViewItem
        Dim rvalue As String = "Region0"
        While Flag And I < 100
            Flag = False
            I = I + 1
            For Each lvi In lv.Items
                rvalue = "Region" + I.ToString.Trim
                If (lvi.SubItems(RegionColumn.NAME).Text.Trim = rvalue) Then
                    Flag = True
                End If
            Next
        End While
        Return rvalue
    End Function
    ''' <summary>
    ''' Adds a region named by FindNameListView with 16 cells in RegionColumn order: type
    ''' ASCII_TEXT, zero position and size, all character classes on, barcode 0, checksum on,
    ''' orientation off, custom text "0". The old selection is cleared so the new row is the
    ''' selected one.
    ''' </summary>
    Public Sub AddDefaultRegion(ByRef lv As System.Windows.Forms.ListView)
        Dim lvi As System.Windows.Forms.ListViewItem
        Dim sName As String
        sName = FindNameListView(lv)
        lvi = New System.Windows.Forms.ListViewItem(sName)
        If lv.SelectedItems.Count > 0 Then lv.SelectedItems(0).Selected = False
        ' The enum value is turned into its number, "1", which CreateRegionList reads back with
        ' Convert.ToInt32.
        lvi.SubItems.Add(RegionType.ASCII_TEXT)
        lvi.SubItems.Add("ASCII Text")
        lvi.SubItems.Add("Upper Lower Numeric Special")
        lvi.SubItems.Add("0")
        lvi.SubItems.Add("0")
        lvi.SubItems.Add("0")
        lvi.SubItems.Add("0")
        lvi.SubItems.Add("True")
        lvi.SubItems.Add("True")
        lvi.SubItems.Add("True")
        lvi.SubItems.Add("True")
        lvi.SubItems.Add("0")
        lvi.SubItems.Add("True")
        lvi.SubItems.Add("False")
        lvi.SubItems.Add("0")
        lvi.Selected = True
        lv.Items.Add(lvi)
    End Sub
    ''' <summary>
    ''' Swaps the text of every subitem between the selected row and its neighbour instead of moving
    ''' the row objects, then selects the neighbour so the selection follows the data. Nothing
    ''' happens at the top or bottom edge. The loop uses the selected row's subitem count, so the
    ''' neighbour must have at least as many subitems.
    ''' </summary>
    Public Sub MoveListViewItem(ByRef lv As System.Windows.Forms.ListView, ByVal moveUp As Boolean)
        Dim strTemp As String
        Dim i As Integer
        Dim I2 As Integer
        With lv
            If .Items.Count = 0 Then Exit Sub
            If .SelectedItems.Count = 0 Then
                Exit Sub
            End If
            I2 = .SelectedItems(0).Index
            If moveUp = True Then
                If I2 = 0 Then

                    Exit Sub
                End If
                For i = 0 To .Items(I2).SubItems.Count - 1
                    strTemp = .Items(I2 - 1).SubItems(i).Text
                    .Items(I2 - 1).SubItems(i).Text = .Items(I2).SubItems(i).Text
                    .Items(I2).SubItems(i).Text = strTemp
                Next i
                .Items(I2 - 1).Selected = True
                .Refresh()
                .Focus()


            Else
                If I2 = .Items.Count - 1 Then
                    Exit Sub
                End If

                For i = 0 To .Items(I2).SubItems.Count - 1
                    strTemp = .Items(I2 + 1).SubItems(i).Text
                    .Items(I2 + 1).SubItems(i).Text = .Items(I2).SubItems(i).Text
                    .Items(I2).SubItems(i).Text = strTemp
                Next i
                .Items(I2 + 1).Selected = True
                .Refresh()
                .Focus()


            End If
        End With
    End Sub

#End Region

    ''' <summary>
    ''' XmlSerializer writes these public fields to config.ini. The path defaults are built from the
    ''' current directory each time an instance is created, including before loading, where file
    ''' values then replace them.
    ''' </summary>
    <Serializable()> _
Public Class ConfigurationClass
        ' Preference Files
        Public RegionFileName As String = Directory.GetCurrentDirectory.ToString.Trim & "\Demo.rg"
        Public SampleFileName As String = Directory.GetCurrentDirectory.ToString.Trim & "\Samples\Sample1.tif"
        ''' <summary>
        ''' Index into the SetDelimiters list: 0 comma, 1 tab, 2 custom.
        ''' </summary>
        Public DelimeterType As Integer = 0
        Public DelimeterCustom As String = ""
        Public Delimiter As String = ","
        Public FolderName As String = Directory.GetCurrentDirectory.ToString.Trim & "\Samples"
        Public FileExtension As String = "TIF"
        Public AuditFile As String = ""
        Public RegistrationCodes As String = ""
        Public RegistrationCodes2 As String = ""
    End Class
    ''' <summary>
    ''' Pairs a numeric value with display text. ToString returns the text, so a ComboBox shows
    ''' Description while the lookups compare Value.
    ''' </summary>
    Public Class ComboBoxItem
        Public Value As Integer = 0
        Public Description As String = ""
        Public Sub New(ByVal pValue As Integer, ByVal pDescription As String)
            Value = pValue
            Description = pDescription
        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class
    ''' <summary>
    ''' One region row in typed form, with fields in RegionColumn order. A new instance uses CODE93
    ''' as its barcode, but CreateRegionList always takes the barcode from the row.
    ''' </summary>
    Public Class RegionParameter
        Public RegionName As String = ""
        Public RegionType As RegionType
        Public RegionType_Desc As String = ""
        Public Region_Desc As String = ""
        Public X As Integer = 0
        Public Y As Integer = 0
        Public Width As Integer = 0
        Public Height As Integer = 0
        Public Upper_Case As Boolean = False
        Public Lower_Case As Boolean = False
        Public Numeric As Boolean = False
        Public Special_Characters As Boolean = False
        Public Barcode As BarcodeType = BarcodeType.CODE93
        Public CheckSum As Boolean = False
        Public Orientation As Boolean = False
        Public Custom_Text As String = ""
    End Class
End Class
