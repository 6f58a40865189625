' Shows the audit result table held by the MDI parent form in one of three views and saves it to a
' file. On Load, Initialize takes the parent and its shared Common helper, fills the delimiter
' list, stacks the views over one area, sets the registration label and maximizes the form. The
' radio buttons choose which view is visible. Export fills that view: delimited text, XML written
' to temp.xml and reloaded, or a grid bound to the table. Save checks that the view has content,
' asks for a path, then either writes the text box or regenerates the XML or tab-separated file
' from the parent's table. Each step works on a Copy of AuditDataTable, so removing a column never
' changes the parent's table.
Imports System
Imports System.Data
Imports System.IO

Partial Public Class frmExport

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Generated Local Variables "

    ''' <summary>
    ''' Set in Initialize from MdiParent and supplies AuditDataTable, CM and Registered; it stays
    ''' Nothing until Load has run.
    ''' </summary>
    Private mParent As BribeDor
    ''' <summary>
    ''' Shared helper taken from the parent; provides the delimiter list, column and table names,
    ''' and grid column sizing.
    ''' </summary>
    Private CM As Common

#End Region

#Region " Initialize "

    ''' <summary>
    ''' Runs only from Load, and must succeed before the buttons work, since every process method
    ''' dereferences mParent and CM.
    ''' </summary>
    Private Sub Initialize()

        Try

            ' Without an MDI parent this leaves mParent as Nothing, and the next line throws; Load
            ' then reports the error.
            mParent = Me.MdiParent
            CM = mParent.CM

            Call CM.SetDelimiters(cboDelimiter)

            '-------------------------
            'centralize textboxes
            '-------------------------
            dgCSV.Dock = DockStyle.Fill
            ' All three views fill the same area; the radio handlers keep exactly one of them
            ' visible.
            txtXML.Dock = DockStyle.Fill
            txtText.Dock = DockStyle.Fill

            'init
            Call Registration()

            'resize screen
            Call ResizeForm()


        Catch ex As Exception

            ' Only the message is passed on; the Load handler shows it in a message box.
            Throw New Exception(ex.Message)

        End Try

    End Sub

#End Region

#Region " Resize Form "

    ''' <summary>
    ''' Called from Initialize and from every Resize event, so any attempt to resize sets the window
    ''' back to maximized.
    ''' </summary>
    Private Sub ResizeForm()
        Try

            Me.WindowState = FormWindowState.Maximized

        Catch ex As Exception

            Throw New Exception(ex.Message)

        End Try

    End Sub

#End Region

#Region " Process Text "

    ''' <summary>
    ''' Builds the whole report in one string, one line per row with values joined by the chosen
    ''' delimiter, then shows it in txtText.
    ''' </summary>
    Private Sub ProcessText()
        Try

            Dim i As Integer
            Dim iCount As Integer

            Cursor.Current = Cursors.WaitCursor

            'init
            Dim strDelimiter As String
            ' CM resolves the delimiter from the combo selection, or from txtDelimiter when custom
            ' delimiters are chosen.
            strDelimiter = CM.GetDelimiter(cboDelimiter, txtDelimiter.Text)

            Dim strText As String = ""

#Region " build Page text "

            ' Works on a copy so the parent's table is left unchanged.
            Dim dt As DataTable = mParent.AuditDataTable.Copy

            'loop thru each row of table
            For Each dr As DataRow In dt.Rows

                'get number of columns
                iCount = dr.ItemArray.Length

                ' Starts at 1, so column 0 is never written; a row with one column yields an empty
                ' line. Example: values (key, " a ", "b") with delimiter "," give "a,b".
                For i = 1 To iCount - 1

                    ' A DBNull value converts to an empty string before trimming.
                    strText &= Convert.ToString(dr.Item(i)).Trim

                    'add a delimiter except after last column
                    If i <> iCount - 1 Then
                        strText &= strDelimiter
                    End If

                Next

                'carriage return after each row
                strText &= vbNewLine

            Next

            'write to screen
            txtText.Text = strText

#End Region

            MsgBox("Done.")

        Catch ex As Exception

            Throw New Exception(ex.Message)

        Finally

            Cursor.Current = Cursors.Arrow

        End Try
    End Sub

#End Region

#Region " Process XML "

    ''' <summary>
    ''' Writes the table without the unique name column to pFile, then reloads that file into
    ''' txtXML, so the view shows exactly what was written. Export passes a relative temp.xml; Save
    ''' passes the user's chosen path.
    ''' </summary>
    Private Sub ProcessXML(ByVal pFile As String)

        Try

            Cursor.Current = Cursors.WaitCursor

            'create dataset
            Dim objDataTable As DataTable
            Dim objDataSet As DataSet = New DataSet()

            objDataTable = mParent.AuditDataTable.Copy

            'remove the Unique Name column
            objDataTable.Columns.Remove(CM.UNIQUE_NAME)

            ' WriteXml on the DataSet writes a root element with one child element per row, named
            ' after the table.
            objDataSet.Tables.Add(objDataTable)

            'export result set to xml file.
            objDataSet.WriteXml(pFile)

            ' The file is already written, so the copies can be cleared before the text box reads
            ' it back.
            objDataTable.Reset()
            objDataSet.Reset()
            objDataSet.Dispose()

            'load XML file for viewing
            Call txtXML.LoadFile(pFile, RichTextBoxStreamType.PlainText)

            MsgBox("Done")

        Catch ex As Exception

            Throw New Exception(ex.Message)

        Finally

            Cursor.Current = Cursors.Arrow

        End Try
    End Sub

#End Region

#Region " Process CSV "

    ''' <summary>
    ''' Writes tab-separated text: a header of column names, then one line per row. Every value,
    ''' including the last, is followed by a tab, and lines end in CRLF. Example: columns A,B and
    ''' row (1,2) give "A&lt;tab&gt;B&lt;tab&gt;" then "1&lt;tab&gt;2&lt;tab&gt;".
    ''' </summary>
    Public Sub ProcessCSV(ByVal pFile As String)

        ' Declared outside the Try so the Finally can close the writer when a write fails partway.
        Dim oStreamWriter As StreamWriter
        Try

            Cursor.Current = Cursors.WaitCursor

            'create dataset
            Dim xlDataSet As DataSet = New DataSet()
            Dim xlDataTable As DataTable
            Dim xlDataColumn As DataColumn
            Dim xlDataRow As DataRow


            xlDataTable = mParent.AuditDataTable.Copy

            'remove the Unique Name column
            xlDataTable.Columns.Remove(CM.UNIQUE_NAME)


            'open file for writing
            oStreamWriter = New StreamWriter(pFile)

            'build heading
            For Each xlDataColumn In xlDataTable.Columns
                oStreamWriter.Write(xlDataColumn.ColumnName & vbTab)
            Next
            oStreamWriter.Write(vbCrLf)

            '----------------------------------------------
            'loop thru each row of dataset
            '----------------------------------------------
            For Each xlDataRow In xlDataTable.Rows

                'loop thru each column
                For Each xlDataColumn In xlDataTable.Columns
                    oStreamWriter.Write(xlDataRow(xlDataColumn) & vbTab)
                Next
                oStreamWriter.Write(vbCrLf)

            Next

            oStreamWriter.Close()
            ' Clearing the reference stops the Finally from closing the writer a second time after
            ' a normal finish.
            oStreamWriter = Nothing

            MsgBox("Done")


        Catch ex As Exception

            Throw New Exception(ex.Message)

        Finally

            Cursor.Current = Cursors.Arrow
            If Not oStreamWriter Is Nothing Then oStreamWriter.Close()

        End Try

    End Sub

#End Region

#Region " Registration "

    ''' <summary>
    ''' Sets the status bar to Registered or Demo from the parent's flag. It also runs on every
    ''' Activated, so the label follows changes made elsewhere, and it does nothing before mParent
    ''' is set.
    ''' </summary>
    Public Sub Registration()

        If Not mParent Is Nothing Then
            If mParent.Registered Then
                Me.sbpDemo.Text = "Registered"
            Else
                Me.sbpDemo.Text = "Demo"
            End If
        End If

    End Sub

#End Region

#Region " Form Events "

    Private Sub frmExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'init
            Call Initialize()

        Catch ex As Exception
            ' Load failures are shown to the user instead of being rethrown.
            MsgBox("Error opening Export screen. " & ex.Message)
        End Try
    End Sub

    Private Sub frmExport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try

            'resize screen
            Call ResizeForm()

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    Private Sub frmExport_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Call Registration()
    End Sub

#End Region

#Region " Button Events "

    ''' <summary>
    ''' Fills the view for the checked option; the outer Finally restores the cursor even after Exit
    ''' Sub.
    ''' </summary>
    Private Sub cbExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbExport.Click
        Try

            Try
                ' Only a missing table is rejected; a table with zero rows still exports to an
                ' empty view.
                If mParent.AuditDataTable Is Nothing Then
                    MsgBox("Unable to Export. No data exists in Audit Results")
                    Exit Sub
                End If

                Cursor.Current = Cursors.WaitCursor

                ' The XML option writes temp.xml in the current working directory. The grid option
                ' writes no file and keeps every column, including the unique name.
                If Me.rbText.Checked Then

                    'build text for screen
                    Call ProcessText()

                ElseIf Me.rbXML.Checked Then

                    'build xml results
                    Call ProcessXML("temp.xml")

                ElseIf Me.rbCSV.Checked Then

                    Dim objDataSet As DataSet = New DataSet()
                    Dim objDataTable As DataTable
                    objDataTable = mParent.AuditDataTable.Copy

                    'clear columns
                    dgCSV.DataSource = Nothing
                    dgCSV.DataBindings.Clear()
                    dgCSV.TableStyles.Clear()

                    'create table style
                    Dim myTS As New DataGridTableStyle(True)    'default to Column Header
                    ' DataGrid uses this style only when the bound table's TableName equals its
                    ' MappingName; otherwise the grid's default style is used.
                    dgCSV.TableStyles.Add(myTS)
                    dgCSV.TableStyles(0).MappingName = CM.DATATABLE_NAME

                    'attach data to control
                    dgCSV.DataSource = objDataTable

                    'size each column
                    Call CM.AutoSizeTable(dgCSV)

                    MsgBox("Done")

                End If

            Catch ex As Exception
                MsgBox("Error running Export. " & ex.Message)
            End Try

        Finally
            Cursor.Current = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' Saving requires a table with rows and a filled view for the chosen format. Exit Try skips to
    ''' the Finally, which restores the cursor.
    ''' </summary>
    Private Sub cbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSave.Click
        Try

            If mParent.AuditDataTable Is Nothing Then
                MsgBox("Unable to Save Report. No data exists in the Audit Results Screen.")
                Exit Try
            End If

            If mParent.AuditDataTable.Rows.Count = 0 Then
                MsgBox("Unable to Save Report. No data exists in the Audit Results Screen.")
                Exit Try
            End If

            Cursor.Current = Cursors.WaitCursor

            'set file dialog
            Me.SaveFileDialog1.FileName = ""

            If Me.rbText.Checked Then

                If Me.txtText.Text.Trim.Length = 0 Then
                    MsgBox("No data found. Run Export.")
                    Exit Try
                End If

                Me.SaveFileDialog1.Filter = "Text File(*.txt)|*.txt"
                ' OverwritePrompt is off, so an existing file is replaced without asking.
                SaveFileDialog1.OverwritePrompt = False

                If Me.SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim strmReport As IO.Stream = SaveFileDialog1.OpenFile()
                    If Not strmReport Is Nothing Then

                        Using strmWriter As New System.IO.StreamWriter(strmReport)
                            ' The text is trimmed and WriteLine adds one line break; disposing the
                            ' writer also closes the dialog's stream.
                            strmWriter.WriteLine(Me.txtText.Text.Trim)
                        End Using
                    End If

                End If


            ElseIf Me.rbXML.Checked Then

                If Me.txtXML.Text.Trim.Length = 0 Then
                    MsgBox("No data found. Run Export.")
                    Exit Try
                End If

                Me.SaveFileDialog1.Filter = "Text File(*.xml)|*.xml"
                SaveFileDialog1.OverwritePrompt = False

                If Me.SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim strFile As String
                    strFile = SaveFileDialog1.FileName

                    ' When the name has a dot after position 0, everything from the last dot is
                    ' dropped before .xml is added. Example: "report.txt" becomes "report.xml",
                    ' and "report" becomes "report.xml".
                    Dim intPos As Integer = strFile.IndexOf(".")
                    If intPos > 0 Then
                        strFile = strFile.Substring(0, strFile.LastIndexOf("."))
                    End If
                    strFile &= ".xml"

                    'save xml
                    Call ProcessXML(strFile)

                End If

            ElseIf Me.rbCSV.Checked Then 'save as xls or csv

                ' The grid must be showing rows, which Export fills.
                If Me.dgCSV.VisibleRowCount = 0 Then
                    MsgBox("No data found. Run Export.")
                    Exit Try
                End If

                Me.SaveFileDialog1.Filter = "Excel File(*.xls)|*.xls"
                SaveFileDialog1.OverwritePrompt = False

                If Me.SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim strFile As String
                    strFile = SaveFileDialog1.FileName

                    Dim intPos As Integer = strFile.IndexOf(".")
                    If intPos > 0 Then
                        strFile = strFile.Substring(0, strFile.LastIndexOf("."))
                    End If
                    strFile &= ".xls"

                    ' Writes from the parent's table as it is now, not from what the grid shows.
                    Call ProcessCSV(strFile)

                End If

            End If

        Catch ex As Exception

            MsgBox("Error saving Export to file. " & ex.Message)

        Finally

            Cursor.Current = Cursors.Arrow

        End Try
    End Sub

    ''' <summary>
    ''' The custom choice reveals txtDelimiter, seeded with "^", which GetDelimiter then reads;
    ''' other choices hide it.
    ''' </summary>
    Private Sub cboDelimiter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDelimiter.SelectedIndexChanged
        Try
            'show delimiter
            If cboDelimiter.Text = "Custom Delimiters" Then
                Me.txtDelimiter.Visible = True
                Me.txtDelimiter.Text = "^"
            Else
                Me.txtDelimiter.Visible = False
            End If

        Catch ex As Exception
            MsgBox("Error selecting Delimiter. " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on the button losing its check, so the Checked test limits the
    ''' work to the newly chosen view. Both text views are cleared, so Export must be rerun before
    ''' Save.
    ''' </summary>
    Private Sub rbText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbText.CheckedChanged
        Try

            If rbText.Checked Then
                Me.txtText.Visible = True
                Me.txtXML.Visible = False
                Me.dgCSV.Visible = False

                Me.txtXML.Text = ""
                Me.txtText.Text = ""
            End If

        Catch ex As Exception
            MsgBox("Error selecting Text Report. " & ex.Message)
        End Try
    End Sub

    Private Sub rbXML_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbXML.CheckedChanged
        Try

            If rbXML.Checked Then
                Me.txtText.Visible = False
                Me.txtXML.Visible = True
                Me.dgCSV.Visible = False

                Me.txtXML.Text = ""
            End If


        Catch ex As Exception
            MsgBox("Error selecting XML Report. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the XML text is cleared here; the grid keeps any earlier bound data.
    ''' </summary>
    Private Sub rbCSV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCSV.CheckedChanged
        Try

            If rbCSV.Checked Then
                Me.txtText.Visible = False
                Me.txtXML.Visible = False
                Me.dgCSV.Visible = True

                Me.txtXML.Text = ""
            End If


        Catch ex As Exception
            MsgBox("Error selecting Excel Report. " & ex.Message)
        End Try
    End Sub

#End Region

End Class
