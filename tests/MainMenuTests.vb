Imports System.Reflection
Imports SweetDiary

Public Class MainMenuTests
    Inherits TestApp

    <Fact>
    Public Sub HelpMenuShowsAboutAndTheHelpPage()
        ' About must show exactly one message box, which is answered with OK.
        Assert.Equal(1, Answering(DialogResult.OK, AddressOf Main.MenuAbout.PerformClick))

        Main.MenuContent.PerformClick()
        Pump()
        ' Single fails unless exactly one FormContent is open after the menu click.
        Dim help As FormContent = Application.OpenForms.OfType(Of FormContent)().Single()
        Assert.True(help.Visible)
        Assert.StartsWith("File > Diary: write in the diary.", help.txtHelp.Text)
    End Sub

    <Fact>
    Public Sub WrongKeyShowsTheRegistrationMessageAndOpensNoList()
        ' With a wrong key, each way into a list must show one message and leave the list of open
        ' forms empty.
        [Global].SaveKey("Ann", "ann@mail.example", "wrong")
        Assert.Equal(1, Answering(DialogResult.OK, AddressOf Main.MenuFriends.PerformClick))
        ' The open button on the cover is a picture box, which has no PerformClick.
        Dim click As MethodInfo = GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' OnClick is reached through reflection because it is protected; it raises Click as a
        ' user's tap would.
        Assert.Equal(1, Answering(DialogResult.OK, Sub() click.Invoke(Main.pboxOpen, {EventArgs.Empty})))
        Pump()
        Assert.Empty([Global].arrForms)
    End Sub

End Class
