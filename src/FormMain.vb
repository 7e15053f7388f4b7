Imports System.Data.SqlServerCe
Imports System.Data.SqlServerCe.SqlCeException

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ' The main entry point for the application.
    Shared Sub Main()
        ' The application runs until this form is closed.
        Application.Run(New FormMain)
    End Sub

    ' Handle the load event.
    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Called with an empty name, as on GotFocus, so the first state matches the one restored
        ' later.
        [Global].SetMenuFile("", MenuDiary, MenuFriends, MenuPlaces)

        ' Initialize parameters.
        [Global].InitApp()

        ' Get the name of the cover image.
        [Global].ExtCoverImage = [Global].GetCoverImage()

        ' Save the name of the cover image to the registry.
        [Global].SaveCoverImage([Global].ExtCoverImage)

        ' Load bitmap of the background.
        [Global].bmpBackground = [Global].LoadBitmapResource([Global].img_Ringband)

    End Sub

    ' Draw image of the cover of the diary.
    Private Sub FormMain_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim bmpCover As Bitmap
        Dim g As Graphics

        ' Get the image of the cover.
        bmpCover = [Global].LoadBitmapResource([Global].img_Cover)

        ' The picture from bmpCoverImage is scaled, whatever its size, into the 120 by 130 box at
        ' (65, 70) on the cover. For example, a 240 by 260 image is drawn at half size.
        g = Me.CreateGraphics

        ' Paint the cover.
        g.DrawImage(bmpCover, 0, 0)

        ' Paint the image in the cover.
        g.DrawImage([Global].bmpCoverImage, New Rectangle(65, 70, 120, 130), New Rectangle(0, 0, [Global].bmpCoverImage.Width, [Global].bmpCoverImage.Height), GraphicsUnit.Pixel)

        ' Dispose unnecessary objects.
        g.Dispose()
        ' The cover is loaded anew on every paint and released here, so no bitmap is held between
        ' paints.
        [Global].DisposeBitmap(bmpCover)

    End Sub

    ' Display the copyright message.
    Private Sub MenuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MenuAbout.Click

        MessageBox.Show("Copyright© 2003-2004 Example Soft BV" + vbCrLf + vbCrLf + _
                        "Author: Jan Jansen" + vbCrLf + _
                        "E-mail: info@examplesoft.example" + vbCrLf + _
                        "Website: www.examplesoft.example", " Sweet Diary")

    End Sub

    Private Sub MenuFriends_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MenuFriends.Click

        Dim fReg As Form
        Dim sKey As String = [Global].KeyName & "^&*" & [Global].KeyEmail
        ' The expected key is "SWD" followed by the absolute hash of the name, "^&*" and the
        ' e-mail, for example a hash of -12345 gives "SWD12345". KeyKey must equal it exactly, or
        ' the list stays closed.
        Dim sKeyUser As String = "SWD" & (System.Math.Abs(sKey.GetHashCode)).ToString

        If ([Global].KeyKey <> sKeyUser) Then
            MsgBox("Sorry, you must register SweetDiary before you can use it." & _
                  vbCrLf & "Go to Help->Registration.")
            Exit Sub
        End If

        ' The menu is switched only after the key check passes, so a refused open leaves the menu
        ' state as it was.
        [Global].SetMenuFile("Friends", MenuDiary, MenuFriends, MenuPlaces)

        ' Open the friends list.
        fReg = [Global].OpenForm(GetType(FormFriends))
        fReg.Show()

    End Sub

    Private Sub MenuPlaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MenuPlaces.Click

        Dim fReg As Form
        Dim sKey As String = [Global].KeyName & "^&*" & [Global].KeyEmail
        Dim sKeyUser As String = "SWD" & (System.Math.Abs(sKey.GetHashCode)).ToString

        If ([Global].KeyKey <> sKeyUser) Then
            MsgBox("Sorry, you must register SweetDiary before you can use it." & _
                  vbCrLf & "Go to Help->Registration.")
            Exit Sub
        End If

        [Global].SetMenuFile("Places", MenuDiary, MenuFriends, MenuPlaces)

        ' Open the places list.
        fReg = [Global].OpenForm(GetType(FormPlaces))
        fReg.Show()

    End Sub

    Private Sub MenuDiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MenuDiary.Click

        Dim fReg As Form
        Dim sKey As String = [Global].KeyName & "^&*" & [Global].KeyEmail
        Dim sKeyUser As String = "SWD" & (System.Math.Abs(sKey.GetHashCode)).ToString

        If ([Global].KeyKey <> sKeyUser) Then
            MsgBox("Sorry, you must register SweetDiary before you can use it." & _
                  vbCrLf & "Go to Help->Registration.")
            Exit Sub
        End If

        [Global].SetMenuFile("Diary", MenuDiary, MenuFriends, MenuPlaces)

        ' Open the diary itself.
        fReg = [Global].OpenForm(GetType(FormDiary))
        fReg.Show()

    End Sub

    ''' <summary>
    ''' The picture box is a second way into the diary and keeps the same key check as the Diary
    ''' menu.
    ''' </summary>
    Private Sub pboxOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pboxOpen.Click

        Dim fReg As Form
        Dim sKey As String = [Global].KeyName & "^&*" & [Global].KeyEmail
        Dim sKeyUser As String = "SWD" & (System.Math.Abs(sKey.GetHashCode)).ToString

        If ([Global].KeyKey <> sKeyUser) Then
            MsgBox("Sorry, you must register SweetDiary before you can use it." & _
                  vbCrLf & "Go to Help->Registration.")
            Exit Sub
        End If

        [Global].SetMenuFile("Diary", MenuDiary, MenuFriends, MenuPlaces)

        ' Open the diary itself.
        fReg = [Global].OpenForm(GetType(FormDiary))
        fReg.Show()

    End Sub

    Private Sub MenuCoverPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MenuCoverPicture.Click

        Dim Res As System.Windows.Forms.DialogResult


        Res = OpenFileDialog1.ShowDialog()

        ' A cancelled dialog keeps the stored cover name and the current picture.
        If Res = DialogResult.OK Then

            ' Get the name of the cover image.
            [Global].ExtCoverImage = OpenFileDialog1.FileName

            ' Save the name of the cover image to the registry.
            [Global].SaveCoverImage([Global].ExtCoverImage)

            ' Redraw the cover image.
            Me.Invalidate()

        End If

    End Sub

    ''' <summary>
    ''' Returning to this form from an opened list puts the menu back in the state it had at load.
    ''' </summary>
    Private Sub FormMain_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.GotFocus, MyBase.Activated

        [Global].SetMenuFile("", MenuDiary, MenuFriends, MenuPlaces)

    End Sub

    Private Sub MenuDefaultPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MenuDefaultPicture.Click

        'Save default cover image.
        [Global].SaveCoverImage("")

        ' Redraw the cover image.
        Me.Invalidate()

    End Sub

    Private Sub MenuContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MenuContent.Click

        Dim fReg As Form

        ' Open the help content form.
        fReg = [Global].OpenForm(GetType(FormContent))
        fReg.Show()

    End Sub

    ''' <summary>
    ''' Registration and help content skip the key check, so an unregistered user can still reach
    ''' them.
    ''' </summary>
    Private Sub MenuRegistration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuRegistration.Click

        Dim fReg As Form

        ' Open the registration form.
        fReg = [Global].OpenForm(GetType(formRegistration))
        fReg.Show()

    End Sub
End Class
