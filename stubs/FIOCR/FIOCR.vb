' Stand-in for the vendor's OCR and barcode component, which the program holds as FIOCR1. The
' vendor's component cannot be had, so this one is written from the program's calls: it holds and
' shows the image, hands an area to Debian's tesseract command to read text and to ZXing.Net to
' read a barcode, and its registration check refuses every code.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports ZXing

Public Class FIOCR

    ' The image holder on ExtendedPictureBox.
    Public PictureBox As New FIPictureBox

    ' Applied to an area before its text is read. Brightness runs from 1 (darkest) to 10
    ' (lightest), 5 leaving the area as it is; dark groups of connected pixels fewer than
    ' Despeckle, or taller, wider or of more pixels than the three maxima, are dropped.
    Public Despeckle As Integer = 1
    Public Brightness As Integer = 5
    Public MaxCharacterHeight As Integer = 10000
    Public MaxCharacterWidth As Integer = 10000
    Public MaxCharacterSize As Integer = 100000

    ' The WinForms PictureBox that shows the images.
    Public WriteOnly Property ExtendedPictureBox() As PictureBox
        Set(ByVal Value As PictureBox)
            PictureBox.Target = Value
        End Set
    End Property

    Public Sub LoadPictureBox(ByVal pFile As String)
        ' Read through a stream, so Mono's path mapping (MONO_IOMAP) applies to the name too.
        Using mStream As New FileStream(pFile, FileMode.Open, FileAccess.Read), mImage As New Bitmap(mStream)
            ' New Bitmap(Image) is 32 bits a pixel, so SetPixel works on it even for a 1-bit scan.
            PictureBox.ImageOriginal = New Bitmap(mImage)
        End Using
    End Sub

    Public Sub Process_Abort(ByVal pThread As Thread)
        If pThread IsNot Nothing AndAlso pThread.IsAlive Then pThread.Abort()
    End Sub

    ' The licence check of the vendor's component. The stand-in refuses every code.
    Public Function Register(ByVal pCode As String, ByVal pCode2 As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads the text in the area with tesseract, limited to the characters that the four flags
    ''' allow. Lines are kept as tesseract gives them.
    ''' </summary>
    Public Function ReadText(ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal pUpper As Boolean, ByVal pLower As Boolean, ByVal pNumeric As Boolean, ByVal pSpecial As Boolean) As String
        Dim mChars As String = ""
        If pUpper Then mChars &= "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        If pLower Then mChars &= "abcdefghijklmnopqrstuvwxyz"
        If pNumeric Then mChars &= "0123456789"
        If pSpecial Then mChars &= "!""#$%&'()*+,-./:;<=>?@[\]^_`{|}~"
        If mChars.Length = 0 Then Return ""
        Dim mBase As String = Path.GetTempFileName()
        Try
            Using mArea As Bitmap = Area(X, Y, Width, Height)
                Filter(mArea)
                mArea.Save(mBase & ".tif", ImageFormat.Tiff)
            End Using
            ' The whitelist goes in a config file, which needs no quoting of its characters; without
            ' the space at its end tesseract drops the spaces between words.
            File.WriteAllText(mBase & ".cfg", "tessedit_char_whitelist " & mChars & " " & vbLf)
            Dim mInfo As New ProcessStartInfo("tesseract", """" & mBase & ".tif"" stdout --psm 6 """ & mBase & ".cfg""")
            mInfo.UseShellExecute = False
            mInfo.RedirectStandardOutput = True
            Using mProcess As Process = Process.Start(mInfo)
                Dim mText As String = mProcess.StandardOutput.ReadToEnd()
                mProcess.WaitForExit()
                If mProcess.ExitCode <> 0 Then Throw New Exception("tesseract failed with exit code " & mProcess.ExitCode.ToString)
                Return mText.Trim()
            End Using
        Finally
            File.Delete(mBase)
            File.Delete(mBase & ".tif")
            File.Delete(mBase & ".cfg")
        End Try
    End Function

    ''' <summary>
    ''' Reads the barcode of the given type (the program's BarcodeType values) in the area with
    ''' ZXing.Net; an area without one gives an empty string.
    ''' </summary>
    Public Function ReadBarcode(ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal pType As Integer, ByVal pCheckSum As Boolean, ByVal pOrientation As Boolean) As String
        Dim mReader As New BarcodeReader()
        Dim mFormat As BarcodeFormat
        Select Case pType
            Case 1, 2
                mFormat = BarcodeFormat.CODE_39
            Case 3
                mFormat = BarcodeFormat.CODE_128
            Case 4
                Throw New NotSupportedException("Standard 2 of 5 barcodes cannot be read: ZXing.Net has no reader for them.")
            Case 5
                mFormat = BarcodeFormat.ITF
            Case 6
                mFormat = BarcodeFormat.CODE_93
            Case 7
                mFormat = BarcodeFormat.CODABAR
            Case 8
                mFormat = BarcodeFormat.EAN_13
            Case 9
                mFormat = BarcodeFormat.UPC_A
            Case Else
                Throw New ArgumentException("Unknown barcode type " & pType.ToString)
        End Select
        mReader.Options.PossibleFormats = New List(Of BarcodeFormat) From {mFormat}
        mReader.Options.TryHarder = True
        mReader.Options.UseCode39ExtendedMode = (pType = 2)
        mReader.Options.AssumeCode39CheckDigit = pCheckSum
        Using mArea As Bitmap = Area(X, Y, Width, Height)
            ' Orientation reads a barcode whose bars run across the area.
            If pOrientation Then mArea.RotateFlip(RotateFlipType.Rotate90FlipNone)
            Dim mResult As Result = mReader.Decode(mArea)
            If mResult Is Nothing Then Return ""
            Return mResult.Text
        End Using
    End Function

    ' Applies Brightness, then turns white every dark group of connected pixels that Despeckle or
    ' the three maxima drop.
    Private Sub Filter(ByVal pArea As Bitmap)
        Dim mWidth As Integer = pArea.Width
        Dim mHeight As Integer = pArea.Height
        Dim mData As BitmapData = pArea.LockBits(New Rectangle(0, 0, mWidth, mHeight), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        Dim mPixels(mWidth * mHeight - 1) As Integer
        Marshal.Copy(mData.Scan0, mPixels, 0, mPixels.Length)
        Dim mGray(mPixels.Length - 1) As Integer
        For i As Integer = 0 To mPixels.Length - 1
            Dim mGrayValue As Integer = (((mPixels(i) >> 16) And 255) * 299 + ((mPixels(i) >> 8) And 255) * 587 + (mPixels(i) And 255) * 114) \ 1000
            mGray(i) = Math.Max(0, Math.Min(255, mGrayValue + (Brightness - 5) * 25))
        Next
        Dim mSeen(mPixels.Length - 1) As Boolean
        Dim mGroup As New List(Of Integer)
        For mStart As Integer = 0 To mPixels.Length - 1
            If mSeen(mStart) OrElse mGray(mStart) >= 128 Then Continue For
            ' Gathers the dark pixels that touch mStart, corners included.
            mGroup.Clear()
            mGroup.Add(mStart)
            mSeen(mStart) = True
            Dim mLeft As Integer = mWidth, mRight As Integer = 0, mTop As Integer = mHeight, mBottom As Integer = 0
            Dim n As Integer = 0
            While n < mGroup.Count
                Dim mX As Integer = mGroup(n) Mod mWidth
                Dim mY As Integer = mGroup(n) \ mWidth
                mLeft = Math.Min(mLeft, mX) : mRight = Math.Max(mRight, mX)
                mTop = Math.Min(mTop, mY) : mBottom = Math.Max(mBottom, mY)
                For mNextY As Integer = Math.Max(0, mY - 1) To Math.Min(mHeight - 1, mY + 1)
                    For mNextX As Integer = Math.Max(0, mX - 1) To Math.Min(mWidth - 1, mX + 1)
                        Dim mNext As Integer = mNextY * mWidth + mNextX
                        If Not mSeen(mNext) AndAlso mGray(mNext) < 128 Then
                            mSeen(mNext) = True
                            mGroup.Add(mNext)
                        End If
                    Next
                Next
                n += 1
            End While
            If mGroup.Count < Despeckle OrElse mBottom - mTop + 1 > MaxCharacterHeight OrElse mRight - mLeft + 1 > MaxCharacterWidth OrElse mGroup.Count > MaxCharacterSize Then
                For Each mPixel As Integer In mGroup
                    mGray(mPixel) = 255
                Next
            End If
        Next
        For i As Integer = 0 To mPixels.Length - 1
            mPixels(i) = &HFF000000 Or (mGray(i) << 16) Or (mGray(i) << 8) Or mGray(i)
        Next
        Marshal.Copy(mPixels, 0, mData.Scan0, mPixels.Length)
        pArea.UnlockBits(mData)
    End Sub

    ' A copy of the area of the loaded image, white where it lies outside the image.
    Private Function Area(ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer) As Bitmap
        Dim mArea As New Bitmap(Width, Height)
        Using mGraphics As Graphics = Graphics.FromImage(mArea)
            mGraphics.Clear(Color.White)
            mGraphics.DrawImage(PictureBox.ImageOriginal, New Rectangle(0, 0, Width, Height), New Rectangle(X, Y, Width, Height), GraphicsUnit.Pixel)
        End Using
        Return mArea
    End Function

End Class

' The image holder of the component: keeps the loaded image and shows it, scaled, in Target.
Public Class FIPictureBox
    Friend Target As PictureBox
    Private mImage As Bitmap
    Private mScale As Double = 1

    Public Property ImageOriginal() As Bitmap
        Get
            Return mImage
        End Get
        Set(ByVal Value As Bitmap)
            mImage = Value
            Draw()
        End Set
    End Property

    Public Sub Close()
        If Target IsNot Nothing Then Target.Image = Nothing
        mImage = Nothing
    End Sub

    ' Fits the whole image into the given size.
    Public Sub ScaleImage(ByVal pWidth As Integer, ByVal pHeight As Integer)
        If mImage Is Nothing Then Exit Sub
        mScale = Math.Min(pWidth / mImage.Width, pHeight / mImage.Height)
        Draw()
    End Sub

    ' 200 shows the image twice as large, -200 half as large.
    Public Sub Zoom(ByVal pPercent As Integer)
        If pPercent > 0 Then mScale = mScale * pPercent / 100 Else mScale = mScale * 100 / -pPercent
        Draw()
    End Sub

    Public Sub ScaleImageOriginalSize()
        mScale = 1
        Draw()
    End Sub

    Private Sub Draw()
        If Target Is Nothing OrElse mImage Is Nothing Then Exit Sub
        Target.Image = New Bitmap(mImage, Math.Max(1, CInt(mImage.Width * mScale)), Math.Max(1, CInt(mImage.Height * mScale)))
    End Sub
End Class
