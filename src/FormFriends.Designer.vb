Partial Class FormFriends
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents MenuFile As System.Windows.Forms.MenuItem
	Friend WithEvents MenuDiary As System.Windows.Forms.MenuItem
	Friend WithEvents MenuFriends As System.Windows.Forms.MenuItem
    Friend WithEvents MenuPlaces As System.Windows.Forms.MenuItem

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cbFriends As System.Windows.Forms.ComboBox
    Friend WithEvents cbFriendIds As System.Windows.Forms.ComboBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtBirthDate As System.Windows.Forms.TextBox
    Friend WithEvents txtHair As System.Windows.Forms.TextBox
    Friend WithEvents txtWeight As System.Windows.Forms.TextBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents cbRating As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuFile = New System.Windows.Forms.MenuItem
        Me.MenuDiary = New System.Windows.Forms.MenuItem
        Me.MenuFriends = New System.Windows.Forms.MenuItem
        Me.MenuPlaces = New System.Windows.Forms.MenuItem
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBirthDate = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtHair = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtWeight = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtHeight = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.cbRating = New System.Windows.Forms.ComboBox
        Me.cbFriends = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cbFriendIds = New System.Windows.Forms.ComboBox
        Me.MainMenu1.MenuItems.Add(Me.MenuFile)
        Me.MenuFile.MenuItems.Add(Me.MenuDiary)
        Me.MenuFile.MenuItems.Add(Me.MenuFriends)
        Me.MenuFile.MenuItems.Add(Me.MenuPlaces)
        Me.MenuFile.Text = "File"
        Me.MenuDiary.Text = "Diary"
        Me.MenuFriends.Text = "Friends"
        Me.MenuPlaces.Text = "Places"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(91, 35)
        Me.txtName.MaxLength = 60
        Me.txtName.Size = New System.Drawing.Size(139, 20)
        Me.txtName.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(53, 36)
        Me.Label1.Size = New System.Drawing.Size(40, 20)
        Me.Label1.Text = "Name:"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(91, 56)
        Me.txtPhone.MaxLength = 15
        Me.txtPhone.Size = New System.Drawing.Size(139, 20)
        Me.txtPhone.Text = ""
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(91, 77)
        Me.txtEmail.MaxLength = 80
        Me.txtEmail.Size = New System.Drawing.Size(139, 20)
        Me.txtEmail.Text = ""
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(91, 98)
        Me.txtCity.MaxLength = 80
        Me.txtCity.Size = New System.Drawing.Size(139, 20)
        Me.txtCity.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(51, 61)
        Me.Label2.Size = New System.Drawing.Size(40, 20)
        Me.Label2.Text = "Phone:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(54, 79)
        Me.Label3.Size = New System.Drawing.Size(40, 20)
        Me.Label3.Text = "E-mail:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(65, 100)
        Me.Label4.Size = New System.Drawing.Size(40, 20)
        Me.Label4.Text = "City:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(30, 122)
        Me.Label5.Size = New System.Drawing.Size(72, 20)
        Me.Label5.Text = "Birth Date:"
        '
        'txtBirthDate
        '
        Me.txtBirthDate.Location = New System.Drawing.Point(91, 119)
        Me.txtBirthDate.MaxLength = 10
        Me.txtBirthDate.Size = New System.Drawing.Size(73, 20)
        Me.txtBirthDate.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(64, 144)
        Me.Label6.Size = New System.Drawing.Size(40, 20)
        Me.Label6.Text = "Hair:"
        '
        'txtHair
        '
        Me.txtHair.Location = New System.Drawing.Point(91, 140)
        Me.txtHair.MaxLength = 20
        Me.txtHair.Size = New System.Drawing.Size(73, 20)
        Me.txtHair.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(45, 164)
        Me.Label7.Size = New System.Drawing.Size(57, 20)
        Me.Label7.Text = "Weight:"
        '
        'txtWeight
        '
        Me.txtWeight.Location = New System.Drawing.Point(91, 161)
        Me.txtWeight.MaxLength = 3
        Me.txtWeight.Size = New System.Drawing.Size(27, 20)
        Me.txtWeight.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(141, 165)
        Me.Label8.Size = New System.Drawing.Size(40, 20)
        Me.Label8.Text = "Height:"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(182, 161)
        Me.txtHeight.MaxLength = 3
        Me.txtHeight.Size = New System.Drawing.Size(27, 20)
        Me.txtHeight.Text = ""
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(182, 18)
        Me.Label9.Size = New System.Drawing.Size(48, 20)
        Me.Label9.Text = "Details:"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(70, 190)
        Me.btnSave.Size = New System.Drawing.Size(48, 22)
        Me.btnSave.Text = "Save"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(126, 190)
        Me.btnReset.Size = New System.Drawing.Size(48, 22)
        Me.btnReset.Text = "Reset"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(182, 190)
        Me.btnDelete.Size = New System.Drawing.Size(48, 22)
        Me.btnDelete.Text = "Delete"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(167, 122)
        Me.Label12.Size = New System.Drawing.Size(40, 20)
        Me.Label12.Text = "Rating:"
        '
        'cbRating
        '
        Me.cbRating.Items.Add("")
        Me.cbRating.Items.Add("Bitch")
        Me.cbRating.Items.Add("Dog")
        Me.cbRating.Items.Add("Friendly")
        Me.cbRating.Items.Add("Hot!")
        Me.cbRating.Items.Add("Louse")
        Me.cbRating.Items.Add("Lover")
        Me.cbRating.Items.Add("Nerd")
        Me.cbRating.Items.Add("Nice")
        Me.cbRating.Items.Add("Sexy")
        Me.cbRating.Items.Add("So so")
        Me.cbRating.Items.Add("Warm")
        Me.cbRating.Location = New System.Drawing.Point(166, 140)
        Me.cbRating.Size = New System.Drawing.Size(64, 21)
        '
        'cbFriends
        '
        Me.cbFriends.Items.Add("<new friend>")
        Me.cbFriends.Items.Add("Jack Daniels")
        Me.cbFriends.Items.Add("Tia Maria")
        Me.cbFriends.Items.Add("Nora Fielding")
        Me.cbFriends.Location = New System.Drawing.Point(24, 237)
        Me.cbFriends.Size = New System.Drawing.Size(208, 21)
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(24, 220)
        Me.Label13.Size = New System.Drawing.Size(112, 20)
        Me.Label13.Text = "List of Friends:"
        '
        'cbFriendIds
        '
        Me.cbFriendIds.Location = New System.Drawing.Point(40, 264)
        Me.cbFriendIds.Size = New System.Drawing.Size(100, 21)
        Me.cbFriendIds.Visible = False
        '
        'FormFriends
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(234, 339)
        Me.Controls.Add(Me.cbFriendIds)
        Me.Controls.Add(Me.cbFriends)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cbRating)
        Me.Controls.Add(Me.txtBirthDate)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.txtHeight)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtHair)
        Me.Controls.Add(Me.txtWeight)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.MainMenu1
        Me.Text = "SweetDiary Friends"

    End Sub

End Class
