Partial Public Class FormSearchDiary

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lbxHits As System.Windows.Forms.ListBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lbxHits = New System.Windows.Forms.ListBox()
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(32, 40)
        Me.txtSearch.Size = New System.Drawing.Size(130, 20)
        Me.txtSearch.Text = ""
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(168, 38)
        Me.btnSearch.Size = New System.Drawing.Size(62, 24)
        Me.btnSearch.Text = "Search"
        '
        'lbxHits
        '
        Me.lbxHits.Location = New System.Drawing.Point(32, 70)
        Me.lbxHits.Size = New System.Drawing.Size(198, 199)
        '
        'FormSearchDiary
        '
        Me.AcceptButton = Me.btnSearch
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 293)
        Me.Controls.Add(Me.lbxHits)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Text = "SweetDiary Search"

    End Sub

End Class
