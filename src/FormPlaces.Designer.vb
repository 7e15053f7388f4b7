Partial Public Class FormPlaces

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbPlaces As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbPlaceIds As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuFile = New System.Windows.Forms.MenuItem()
        Me.MenuDiary = New System.Windows.Forms.MenuItem()
        Me.MenuFriends = New System.Windows.Forms.MenuItem()
        Me.MenuPlaces = New System.Windows.Forms.MenuItem()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbPlaces = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbPlaceIds = New System.Windows.Forms.ComboBox()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuFile)
        '
        'MenuFile
        '
        Me.MenuFile.MenuItems.Add(Me.MenuDiary)
        Me.MenuFile.MenuItems.Add(Me.MenuFriends)
        Me.MenuFile.MenuItems.Add(Me.MenuPlaces)
        Me.MenuFile.Text = "File"
        '
        'MenuDiary
        '
        Me.MenuDiary.Text = "Diary"
        '
        'MenuFriends
        '
        Me.MenuFriends.Text = "Friends"
        '
        'MenuPlaces
        '
        Me.MenuPlaces.Text = "Places"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(182, 190)
        Me.btnDelete.Size = New System.Drawing.Size(48, 22)
        Me.btnDelete.Text = "Delete"
        '
        'txtPlace
        '
        Me.txtPlace.Location = New System.Drawing.Point(72, 35)
        Me.txtPlace.MaxLength = 80
        Me.txtPlace.Size = New System.Drawing.Size(158, 20)
        Me.txtPlace.Text = ""
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(126, 190)
        Me.btnReset.Size = New System.Drawing.Size(48, 22)
        Me.btnReset.Text = "Reset"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(70, 190)
        Me.btnSave.Size = New System.Drawing.Size(48, 22)
        Me.btnSave.Text = "Save"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(182, 18)
        Me.Label9.Size = New System.Drawing.Size(48, 20)
        Me.Label9.Text = "Details:"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(41, 75)
        Me.txtDescription.MaxLength = 4096
        Me.txtDescription.Multiline = True
        Me.txtDescription.Size = New System.Drawing.Size(189, 108)
        Me.txtDescription.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(39, 59)
        Me.Label2.Size = New System.Drawing.Size(72, 20)
        Me.Label2.Text = "Description:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(39, 37)
        Me.Label1.Size = New System.Drawing.Size(40, 20)
        Me.Label1.Text = "Place:"
        '
        'cbPlaces
        '
        Me.cbPlaces.Items.Add("<new place>")
        Me.cbPlaces.Items.Add("Rotterdam")
        Me.cbPlaces.Items.Add("New York")
        Me.cbPlaces.Items.Add("Paris")
        Me.cbPlaces.Location = New System.Drawing.Point(24, 237)
        Me.cbPlaces.Size = New System.Drawing.Size(208, 21)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(24, 220)
        Me.Label3.Size = New System.Drawing.Size(96, 20)
        Me.Label3.Text = "List of Places:"
        '
        'cbPlaceIds
        '
        Me.cbPlaceIds.Location = New System.Drawing.Point(24, 264)
        Me.cbPlaceIds.Size = New System.Drawing.Size(100, 21)
        Me.cbPlaceIds.Visible = False
        '
        'FormPlaces
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(237, 293)
        Me.Controls.Add(Me.cbPlaceIds)
        Me.Controls.Add(Me.cbPlaces)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.txtPlace)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.MainMenu1
        Me.Text = "SweetDiary Places"

    End Sub
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuDiary As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFriends As System.Windows.Forms.MenuItem
    Friend WithEvents MenuPlaces As System.Windows.Forms.MenuItem

#End Region

End Class
