Imports Microsoft.WindowsCE.Forms

Partial Class FormDiary
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuDiary As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFriends As System.Windows.Forms.MenuItem
    Friend WithEvents MenuPlaces As System.Windows.Forms.MenuItem
    Friend WithEvents MenuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCopyToFriends As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCopyToPlaces As System.Windows.Forms.MenuItem
    Friend WithEvents labelPlaceholder As System.Windows.Forms.Panel
    Friend WithEvents sipMain As InputPanel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents MenuSearchDiary As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuFile = New System.Windows.Forms.MenuItem
        Me.MenuDiary = New System.Windows.Forms.MenuItem
        Me.MenuFriends = New System.Windows.Forms.MenuItem
        Me.MenuPlaces = New System.Windows.Forms.MenuItem
        Me.MenuOptions = New System.Windows.Forms.MenuItem
        Me.MenuCopyToFriends = New System.Windows.Forms.MenuItem
        Me.MenuCopyToPlaces = New System.Windows.Forms.MenuItem
        Me.labelPlaceholder = New System.Windows.Forms.Panel
        Me.sipMain = New Microsoft.WindowsCE.Forms.InputPanel
        Me.MenuSearchDiary = New System.Windows.Forms.MenuItem
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(32, 64)
        Me.TextBox1.MaxLength = 4096
        Me.TextBox1.Multiline = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(192, 176)
        Me.TextBox1.Text = ""
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(33, 64)
        Me.Panel1.Size = New System.Drawing.Size(177, 2)
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(31, 64)
        Me.Panel2.Size = New System.Drawing.Size(2, 177)
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(33, 239)
        Me.Panel3.Size = New System.Drawing.Size(177, 2)
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuFile)
        Me.MainMenu1.MenuItems.Add(Me.MenuOptions)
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
        'MenuOptions
        '
        Me.MenuOptions.MenuItems.Add(Me.MenuCopyToFriends)
        Me.MenuOptions.MenuItems.Add(Me.MenuCopyToPlaces)
        Me.MenuOptions.MenuItems.Add(Me.MenuSearchDiary)
        Me.MenuOptions.Text = "Options"
        '
        'MenuCopyToFriends
        '
        Me.MenuCopyToFriends.Text = "Find Friend"
        '
        'MenuCopyToPlaces
        '
        Me.MenuCopyToPlaces.Text = "Find Place"
        '
        'labelPlaceholder
        '
        Me.labelPlaceholder.Location = New System.Drawing.Point(34, 23)
        Me.labelPlaceholder.Size = New System.Drawing.Size(94, 20)
        '
        'MenuSearchDiary
        '
        Me.MenuSearchDiary.Text = "Search Diary"
        '
        'FormDiary
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 316)
        Me.Controls.Add(Me.labelPlaceholder)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TextBox1)
        Me.Menu = Me.MainMenu1
        Me.Text = "SweetDiary Diary"

    End Sub

End Class
