Partial Public Class FormMain

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuDiary As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFriends As System.Windows.Forms.MenuItem
    Friend WithEvents MenuPlaces As System.Windows.Forms.MenuItem
    Friend WithEvents MenuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCoverPicture As System.Windows.Forms.MenuItem
    Friend WithEvents MenuDefaultPicture As System.Windows.Forms.MenuItem
    Friend WithEvents MenuContent As System.Windows.Forms.MenuItem
    Friend WithEvents pboxOpen As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuRegistration As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormMain))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuFile = New System.Windows.Forms.MenuItem
        Me.MenuDiary = New System.Windows.Forms.MenuItem
        Me.MenuFriends = New System.Windows.Forms.MenuItem
        Me.MenuPlaces = New System.Windows.Forms.MenuItem
        Me.MenuOptions = New System.Windows.Forms.MenuItem
        Me.MenuCoverPicture = New System.Windows.Forms.MenuItem
        Me.MenuDefaultPicture = New System.Windows.Forms.MenuItem
        Me.MenuHelp = New System.Windows.Forms.MenuItem
        Me.MenuAbout = New System.Windows.Forms.MenuItem
        Me.MenuContent = New System.Windows.Forms.MenuItem
        Me.pboxOpen = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.MenuRegistration = New System.Windows.Forms.MenuItem
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuFile)
        Me.MainMenu1.MenuItems.Add(Me.MenuOptions)
        Me.MainMenu1.MenuItems.Add(Me.MenuHelp)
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
        Me.MenuOptions.MenuItems.Add(Me.MenuCoverPicture)
        Me.MenuOptions.MenuItems.Add(Me.MenuDefaultPicture)
        Me.MenuOptions.Text = "Options"
        '
        'MenuCoverPicture
        '
        Me.MenuCoverPicture.Text = "New Cover Picture..."
        '
        'MenuDefaultPicture
        '
        Me.MenuDefaultPicture.Text = "Default Cover Picture"
        '
        'MenuHelp
        '
        Me.MenuHelp.MenuItems.Add(Me.MenuAbout)
        Me.MenuHelp.MenuItems.Add(Me.MenuContent)
        Me.MenuHelp.MenuItems.Add(Me.MenuRegistration)
        Me.MenuHelp.Text = "Help"
        '
        'MenuAbout
        '
        Me.MenuAbout.Text = "About..."
        '
        'MenuContent
        '
        Me.MenuContent.Text = "Content"
        '
        'pboxOpen
        '
        Me.pboxOpen.Image = CType(resources.GetObject("pboxOpen.Image"), System.Drawing.Image)
        Me.pboxOpen.Location = New System.Drawing.Point(103, 208)
        Me.pboxOpen.Size = New System.Drawing.Size(45, 20)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Images (*.bmp;*.gif;*.jpg;*.png)|*.bmp;*.gif;*.jpg;*.png"
        '
        'MenuRegistration
        '
        Me.MenuRegistration.Text = "Registration"
        '
        'FormMain
        '
        Me.ClientSize = New System.Drawing.Size(240, 339)
        Me.Controls.Add(Me.pboxOpen)
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Text = "SweetDiary"

    End Sub

End Class
