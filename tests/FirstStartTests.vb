Imports System.IO
Imports SweetDiary

Public Class FirstStartTests
    Inherits TestApp

    <Fact>
    Public Sub FirstStartCreatesDataFilesAndSeededRows()
        ' The folder was empty when FormMain started, so these three files exist only if that
        ' first start created them.
        Assert.True(File.Exists([Global].keyFile))
        Assert.True(File.Exists([Global].configFile))
        Assert.True(File.Exists([Global].strFile))

        Dim friends As FormFriends = Open(Of FormFriends)()
        ' The placeholder entry comes first, followed by the seeded names in the order shown.
        Assert.Equal({"<new friend>", "Jack Daniels", "Tia Maria"}, friends.cbFriends.Items.Cast(Of String)().ToArray())
        Dim places As FormPlaces = Open(Of FormPlaces)()
        Assert.Equal({"<new place>", "Paris"}, places.cbPlaces.Items.Cast(Of String)().ToArray())
    End Sub

End Class
