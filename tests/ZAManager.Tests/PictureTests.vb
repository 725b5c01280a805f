''' <summary>
''' Checks the six picture slots: restoring them from AppRestartStore, closing a gap when one is
''' removed, saving them again at exit, filling them from clipboard images and copying them back.
''' Pictures are 20×20 squares of one colour, and slots are identified by the colour of their centre
''' pixel. Clipboard images come from xclip, as another program would provide them, and the
''' program's timer needs time to notice them, hence the pump after each copy.
''' </summary>
Public Class PictureTests
    ''' <summary>
    ''' Encodes a 20×20 image filled with one colour in the given format.
    ''' </summary>
    Private Function Picture(Fill As Color, Format As Imaging.ImageFormat) As Byte()
        Using Canvas As New Bitmap(20, 20), G = Graphics.FromImage(Canvas), Data As New MemoryStream
            G.Clear(Fill)
            Canvas.Save(Data, Format)
            Return Data.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Uses only the centre pixel, and callers test a channel above 200 rather than an exact value,
    ''' because JPEG changes colours slightly.
    ''' </summary>
    Private Function ColorOf(Box As PictureBox) As Color
        Return DirectCast(Box.Image, Bitmap).GetPixel(10, 10)
    End Function

    <Fact>
    Public Sub SlotsAreRestoredClosedUpAndSavedAgain()
        Run(Sub()
                Reset()
                Dim Store = Path.Combine(AppDataPath, "AppRestartStore")
                Directory.CreateDirectory(Store)
                File.WriteAllBytes(Path.Combine(Store, "Pic1.zam"), Picture(Color.Red, Imaging.ImageFormat.Jpeg))
                File.WriteAllBytes(Path.Combine(Store, "Pic2.zam"), Picture(Color.Lime, Imaging.ImageFormat.Jpeg))
                File.WriteAllBytes(Path.Combine(Store, "Pic3.zam"), Picture(Color.Blue, Imaging.ImageFormat.Jpeg))
                ' Slots 4 to 6 are empty files with empty hash lines, and they must come back as
                ' empty slots.
                For N = 4 To 6
                    File.WriteAllBytes(Path.Combine(Store, "Pic" & N & ".zam"), {})
                Next
                File.WriteAllLines(Path.Combine(Store, "Hash.zam"), {"h1", "h2", "h3", "", "", ""})
                File.WriteAllLines(Path.Combine(Store, "Text.zam"), {"gespeichert"})

                Dim M = StartMain()
                ClickTrayIcon(M)
                ' A stored text list at startup turns on "Textliste beim Beenden speichern".
                Assert.True(M.TextlisteBeimBeendenSpeichernToolStripMenuItem1.Checked)
                Assert.Equal({"gespeichert"}, Items(M))
                Assert.True(ColorOf(M.PictureBox3).B > 200)
                Assert.Null(M.PictureBox4.Image)

                ' A double-click shows the BildBest preview holding the very same Image object;
                ' Escape only hides it.
                CallPrivate(M, "PictureBox1_DoubleClick", M.PictureBox1, EventArgs.Empty)
                Dim Preview = ZAManager.My.MyProject.Forms.BildBest
                Assert.True(Preview.Visible)
                Assert.Same(M.PictureBox1.Image, Preview.PictureBox1.Image)
                PressKey(Preview, "Escape")
                Assert.False(Preview.Visible)

                ' Removing slot 2 moves slot 3 up, so the red, blue, empty order of slots 1 to 3
                ' now reads h1, h3 and an empty hash; empty strings and Nothing are made equal for
                ' the comparison.
                M.bPic2.PerformClick()
                Assert.Equal({"h1", "h3", Nothing}, PicChecksum.Take(3).Select(Function(H) If(H = "", Nothing, H)).ToArray())
                Assert.True(ColorOf(M.PictureBox2).B > 200)
                Assert.Null(M.PictureBox3.Image)

                M.BilderBlende.PerformClick()
                Assert.False(M.BilderGroup.Visible)
                ' The button toggles the group and its own text.
                Assert.Equal("Bilder einblenden >>", M.BilderBlende.Text)
                M.BilderBlende.PerformClick()
                Assert.True(M.BilderGroup.Visible)

                ' The exit confirmation is answered Yes; the closed-up slots are saved again, so
                ' after the restart slot 2 still holds blue with hash h3.
                AnswerWith(DialogResult.Yes)
                M.BeendenToolStripMenuItem.PerformClick()
                M = StartMain()
                Assert.Equal({"gespeichert"}, Items(M))
                Assert.Equal("h3", PicChecksum(1))
                Assert.True(ColorOf(M.PictureBox2).B > 200)
                Assert.Null(M.PictureBox3.Image)
            End Sub)
    End Sub

    ''' <summary>Puts a PNG of one colour on the clipboard as another program does, and lets the timer see it.</summary>
    Private Sub CopyPng(Fill As Color)
        Dim FileName = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        File.WriteAllBytes(FileName, Picture(Fill, Imaging.ImageFormat.Png))
        Command("xclip", "-selection clipboard -t image/png -i " & FileName)
        File.Delete(FileName)
        ' Waits 1300 ms so that the clipboard timer has a chance to pick up the image.
        Pump(1300)
    End Sub

    Private Function ClipboardPng() As Bitmap
        Return New Bitmap(New MemoryStream(Command("xclip", "-selection clipboard -t image/png -o")))
    End Function

    <Fact>
    Public Sub ClipboardImagesFillTheSlotsAndGoBack()
        Run(Sub()
                Reset()
                Dim M = StartMain()
                CopyPng(Color.Red)
                Assert.True(ColorOf(M.PictureBox1).R > 200)
                ' A new image takes slot 1 and pushes the older ones down one slot.
                CopyPng(Color.Blue)
                Assert.True(ColorOf(M.PictureBox1).B > 200)
                Assert.True(ColorOf(M.PictureBox2).R > 200)
                ' An image that a slot already holds is skipped.
                CopyPng(Color.Red)
                Assert.True(ColorOf(M.PictureBox1).B > 200)
                Assert.Null(M.PictureBox3.Image)

                CallPrivate(M, "PictureBox1_DoubleClick", M.PictureBox1, EventArgs.Empty)
                ' The preview's Button1 puts slot 1's blue image on the clipboard.
                ZAManager.My.MyProject.Forms.BildBest.Button1.PerformClick()
                Assert.True(ClipboardPng().GetPixel(10, 10).B > 200)

                ' With the preview skipped, a double-click copies slot 2's red image directly, and
                ' BildBest stays hidden.
                M.VorschauUeberspringenToolStripMenuItem.PerformClick()
                CallPrivate(M, "PictureBox2_DoubleClick", M.PictureBox2, EventArgs.Empty)
                Assert.True(ClipboardPng().GetPixel(10, 10).R > 200)
                Assert.False(ZAManager.My.MyProject.Forms.BildBest.Visible)
            End Sub)
    End Sub
End Class
