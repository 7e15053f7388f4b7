Imports System.IO
Imports SweetDiary

Public Class CoverTests
    Inherits TestApp

    <Fact>
    Public Sub UnreadableCoverPictureFallsBackToTheDefault()
        File.WriteAllText("cover.png", "not a picture")
        Assert.Equal(1, Answering(DialogResult.OK, Sub() [Global].SaveCoverImage(Path.GetFullPath("cover.png"))))
        Assert.NotNull([Global].bmpCoverImage)
        Assert.Equal(120, [Global].bmpCoverImage.Width)
    End Sub

End Class
