Public Class formRegistration
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub formRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtName.Text = KeyName
        txtEmail.Text = KeyEmail
        txtKey.Text = KeyKey
    End Sub

    ' The key is stored as typed; FormMain checks it when a list is opened.
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveKey(txtName.Text, txtEmail.Text, txtKey.Text)
        Me.Close()
    End Sub

    Private Sub formRegistration_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RemoveForm(Me)
    End Sub
End Class
