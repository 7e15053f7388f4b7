Imports System.IO
Imports SweetDiary

''' <summary>
''' Each test starts with the empty folder and the running FormMain that TestApp's constructor sets
''' up.
''' </summary>
Public Class CoverTests
    Inherits TestApp

    <Fact>
    Public Sub ChosenCoverPictureIsKeptUntilTheDefaultIsChosen()
        Using bmp As New Drawing.Bitmap(10, 20)
            bmp.Save("cover.png", Drawing.Imaging.ImageFormat.Png)
        End Using
        ' What an OK in the cover picture dialog does.
        [Global].SaveCoverImage(Path.GetFullPath("cover.png"))
        ' With the global picture cleared, the width of 10 seen after the new FormMain shows can
        ' only come from what SaveCoverImage stored.
        [Global].bmpCoverImage = Nothing
        Using nextStart As New FormMain()
            nextStart.Show()
            Assert.Equal(10, [Global].bmpCoverImage.Width)
            nextStart.MenuDefaultPicture.PerformClick()
        End Using
        ' The tests expect the default cover picture to be 120 wide, both here and after a failed
        ' load.
        Assert.Equal(120, [Global].bmpCoverImage.Width)
    End Sub

    <Fact>
    Public Sub UnreadableCoverPictureFallsBackToTheDefault()
        File.WriteAllText("cover.png", "not a picture")
        ' Exactly one modal box is expected for the unreadable file, and it is answered with OK.
        Assert.Equal(1, Answering(DialogResult.OK, Sub() [Global].SaveCoverImage(Path.GetFullPath("cover.png"))))
        Assert.NotNull([Global].bmpCoverImage)
        Assert.Equal(120, [Global].bmpCoverImage.Width)
    End Sub

End Class
