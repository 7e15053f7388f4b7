Partial Public Class formRegistration

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 35)
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.Text = "Name:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 61)
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.Text = "E-mail:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 87)
        Me.Label3.Size = New System.Drawing.Size(50, 20)
        Me.Label3.Text = "Key:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(80, 32)
        Me.txtName.Size = New System.Drawing.Size(150, 20)
        Me.txtName.Text = ""
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(80, 58)
        Me.txtEmail.Size = New System.Drawing.Size(150, 20)
        Me.txtEmail.Text = ""
        '
        'txtKey
        '
        Me.txtKey.Location = New System.Drawing.Point(80, 84)
        Me.txtKey.Size = New System.Drawing.Size(150, 20)
        Me.txtKey.Text = ""
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(150, 116)
        Me.btnSave.Size = New System.Drawing.Size(80, 24)
        Me.btnSave.Text = "Register"
        '
        'formRegistration
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 160)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Text = "SweetDiary Registration"

    End Sub

End Class
