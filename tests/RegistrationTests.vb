Imports SweetDiary

Public Class RegistrationTests
    Inherits TestApp

    <Fact>
    Public Sub RegistrationWritesTheKeyThatTheNextStartReads()
        Dim reg As formRegistration = Open(Of formRegistration)()
        reg.txtName.Text = "Ann"
        reg.txtEmail.Text = "ann@mail.example"
        reg.txtKey.Text = "SWD1"
        reg.btnSave.PerformClick()
        ' Save closes the form, so it is no longer visible.
        Assert.False(reg.Visible)

        ' With these cleared, the values checked below can only have come from what the new
        ' FormMain read from the saved key.
        [Global].KeyName = ""
        [Global].KeyEmail = ""
        [Global].KeyKey = ""
        ' The second FormMain is shown so that its start-up reads the key, and Using then disposes
        ' it.
        Using nextStart As New FormMain()
            nextStart.Show()
        End Using
        Assert.Equal("Ann", [Global].KeyName)
        Assert.Equal("ann@mail.example", [Global].KeyEmail)
        Assert.Equal("SWD1", [Global].KeyKey)
    End Sub

End Class
