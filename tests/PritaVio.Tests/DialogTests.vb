Imports PritaVio

''' <summary>
''' Drives the main window's menus through Session and checks what the Options, Register and About
''' dialogs change.
''' </summary>
Public Class DialogTests

    <Fact>
    Public Sub OptionsChangeWhatTheNextRecognitionReads()
        ' One region named Text, 400 by 100 at the top left, so the area holds both the drawn word
        ' and the bar that Image puts at x 300.
        Using mSession As New Session(New Object() {"Text", 1, 0, 0, 400, 100, 0, ""})
            ' The bar is 70 pixels tall from y 10. The default MaxCharacterHeight of 10000 keeps
            ' that dark group, so the first read does not give HELLO.
            mSession.Image("img1.tif", "HELLO", "B1", 70)
            mSession.Main.mnuProcess.PerformClick()
            Dim mFolder As frmFolder = mSession.Child(Of frmFolder)()
            mFolder.cbProcessFiles.PerformClick()
            Assert.NotEqual("HELLO", mSession.Main.ProcessDataTable.Rows(0)("Text"))

            Dim mShown As Decimal
            mSession.Answer(Of frmOptions)(Sub(f)
                                               mShown = f.txtCharacterHeight.Value
                                               ' At 50 the 70-pixel bar is taller than the limit
                                               ' and Filter whitens it. The letters stay within the
                                               ' limit, so the second read gives HELLO.
                                               f.txtCharacterHeight.Value = 50
                                               f.cbApply.PerformClick()
                                           End Sub)
            mSession.Main.mnuOptions.PerformClick()
            ' The dialog showed the component's starting value.
            Assert.Equal(10000D, mShown)
            mFolder.cbProcessFiles.PerformClick()
            Assert.Equal("HELLO", mSession.Main.ProcessDataTable.Rows(0)("Text"))

            mSession.Answer(Of frmOptions)(Sub(f)
                                               f.txtBrightness.Value = 1
                                               f.txtCharacterHeight.Value = 10
                                               ' Cancel must leave both values as they were:
                                               ' Brightness at its default of 5 and the height at
                                               ' the 50 applied above.
                                               f.cbCancel.PerformClick()
                                           End Sub)
            mSession.Main.mnuOptions.PerformClick()
            Assert.Equal({5, 50}, {mSession.Main.FIOCR1.Brightness, mSession.Main.FIOCR1.MaxCharacterHeight})
        End Using
    End Sub

    <Fact>
    Public Sub RegisterKeepsTheCodesAndStaysDemo()
        Using mSession As New Session()
            ' The processing screen is opened first so that its Demo label can be checked after
            ' registering.
            mSession.Main.mnuProcess.PerformClick()
            mSession.Answer(Of frmRegister)(Sub(f)
                                                f.txtRegistrationCodes.Text = "OCR-1234"
                                                f.txtRegistrationCodes2.Text = "BAR-5678"
                                                f.cbRegister.PerformClick()
                                            End Sub)
            mSession.Main.mnuRegister.PerformClick()
            Dim mConfig As String = File.ReadAllText(Path.Combine(mSession.Folder, "config.ini"))
            ' The codes reach config.ini although Register returns False for every code, so
            ' Registered stays False.
            Assert.Contains("<RegistrationCodes>OCR-1234</RegistrationCodes>", mConfig)
            Assert.Contains("<RegistrationCodes2>BAR-5678</RegistrationCodes2>", mConfig)
            Assert.False(mSession.Main.Registered)
            Assert.Equal("Demo", mSession.Child(Of frmFolder)().sbpDemo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndItsText()
        Using mSession As New Session()
            ' The current folder is not the program's, which holds About.rtf.
            Dim mVersion As String = ""
            Dim mText As String = ""
            mSession.Answer(Of frmAbout)(Sub(f)
                                             mVersion = f.lblVersion.Text
                                             mText = f.txtAbout.Text
                                             f.cbClose.PerformClick()
                                         End Sub)
            mSession.Main.mnuAbout.PerformClick()
            ' The label is built from the main assembly's version.
            Assert.Equal("Version " & GetType(BribeDor).Assembly.GetName.Version.ToString, mVersion)
            Assert.StartsWith("OCR Folder reads the same regions", mText)
            ' No message box was shown, so loading the About text raised no error.
            Assert.Empty(mSession.Messages)
        End Using
    End Sub

End Class
