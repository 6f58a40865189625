Imports System.Drawing.Imaging
Imports System.Reflection
Imports ZXing

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the main window as the program does, in a new folder that is the current one, with the
''' region file Demo.rg and the image folder Samples of the default config; answers the message
''' boxes and file dialogs that the program shows.
''' </summary>
Public Class Session
    Implements IDisposable

    Public Main As PritaVio.BribeDor
    Public Folder As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString("N"))
    Public Messages As New List(Of String)
    Private mAnswers As New Dictionary(Of FileDialog, String)
    Private mForms As New Dictionary(Of Type, Action(Of Form))
    Private WithEvents mTimer As New Timer With {.Interval = 100}

    ''' <summary>
    ''' Each region is {name, RegionType, X, Y, Width, Height, BarcodeType, Custom_Text}.
    ''' </summary>
    Public Sub New(ByVal ParamArray pRegions()() As Object)
        Directory.CreateDirectory(Path.Combine(Folder, "Samples"))
        Directory.SetCurrentDirectory(Folder)
        Dim mCommon As New PritaVio.Common
        Dim mList As New ListView
        mCommon.SetListViewHeadersOCR(mList)
        For Each mRegion As Object() In pRegions
            mCommon.AddDefaultRegion(mList)
            Dim mItem As ListViewItem = mList.Items(mList.Items.Count - 1)
            Dim mColumns As Integer() = {0, 1, 4, 5, 6, 7, 12, 15}
            For i As Integer = 0 To mColumns.Length - 1
                mItem.SubItems(mColumns(i)).Text = mRegion(i).ToString
            Next
        Next
        mCommon.SaveListView(mList, Path.Combine(Folder, "Demo.rg"))
        ' The folder as Get Image Folder sets it: the default one is written with a backslash, which
        ' Mono's image loading does not take.
        mCommon.Config.FolderName = Path.Combine(Folder, "Samples")
        mCommon.ConfigSerialize()
        mTimer.Start()
        Main = New PritaVio.BribeDor
        Main.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Draws a TIF image in Samples: pText at the top left, a bar pBarHeight tall beside it and
    ''' pBarcode as a Code 128 barcode below.
    ''' </summary>
    Public Sub Image(ByVal pName As String, ByVal pText As String, ByVal pBarcode As String, Optional ByVal pBarHeight As Integer = 0)
        Using mImage As New Bitmap(600, 300), mGraphics As Graphics = Graphics.FromImage(mImage)
            mGraphics.Clear(Color.White)
            mGraphics.DrawString(pText, New Font("DejaVu Sans", 28), Brushes.Black, 20, 20)
            Dim mWriter As New BarcodeWriter With {.Format = BarcodeFormat.CODE_128}
            mWriter.Options.Width = 300
            mWriter.Options.Height = 80
            mGraphics.DrawImage(mWriter.Write(pBarcode), 20, 150)
            mGraphics.FillRectangle(Brushes.Black, 300, 10, 8, pBarHeight)
            mImage.Save(Path.Combine(Folder, "Samples", pName), ImageFormat.Tiff)
        End Using
    End Sub

    ''' <summary>
    ''' The next time pDialog shows, pFile is typed into it and accepted.
    ''' </summary>
    Public Sub Answer(ByVal pDialog As FileDialog, ByVal pFile As String)
        mAnswers(pDialog) = pFile
    End Sub

    ''' <summary>
    ''' The next time a dialog of type T shows, pAnswer is called with it.
    ''' </summary>
    Public Sub Answer(Of T As Form)(ByVal pAnswer As Action(Of T))
        mForms(GetType(T)) = Sub(f) pAnswer(CType(f, T))
    End Sub

    Public Function Child(Of T As Form)() As T
        Return Main.MdiChildren.OfType(Of T).Single
    End Function

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each mForm As Form In Application.OpenForms.Cast(Of Form).ToArray
            If mForm.GetType.Name = "MessageBoxForm" AndAlso mForm.Visible Then
                Messages.Add(CStr(Field(mForm.GetType, mForm, "msgbox_text")))
                mForm.Close()
            ElseIf mForms.ContainsKey(mForm.GetType) AndAlso mForm.Visible Then
                Dim mAnswer As Action(Of Form) = mForms(mForm.GetType)
                mForms.Remove(mForm.GetType)
                mAnswer(mForm)
            End If
        Next
        For Each mDialog As FileDialog In mAnswers.Keys.ToArray
            Dim mForm As Form = CType(Field(GetType(FileDialog), mDialog, "form"), Form)
            If mForm IsNot Nothing AndAlso mForm.Visible Then
                CType(Field(GetType(FileDialog), mDialog, "fileNameComboBox"), ComboBox).Text = mAnswers(mDialog)
                mAnswers.Remove(mDialog)
                CType(Field(GetType(FileDialog), mDialog, "openSaveButton"), Button).PerformClick()
            End If
        Next
    End Sub

    Private Shared Function Field(ByVal pType As Type, ByVal pObject As Object, ByVal pName As String) As Object
        Return pType.GetField(pName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(pObject)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        Main.Close()
        Main.Dispose()
    End Sub
End Class
