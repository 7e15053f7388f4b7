Partial Public Class FormContent

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtHelp = New System.Windows.Forms.TextBox()
        '
        'txtHelp
        '
        Me.txtHelp.Location = New System.Drawing.Point(32, 40)
        Me.txtHelp.Multiline = True
        Me.txtHelp.ReadOnly = True
        Me.txtHelp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(198, 240)
        Me.txtHelp.Text = "File > Diary: write in the diary. Pick a date at the top; what you type is saved for that date." & vbCrLf & vbCrLf & _
            "File > Friends: a list of friends with their details. Pick a name to see it, Save stores the fields, Reset clears them, Delete removes the friend." & vbCrLf & vbCrLf & _
            "File > Places: the same for places." & vbCrLf & vbCrLf & _
            "Diary Options: select a name in the text and choose Find Friend or Find Place to look it up; Search Diary finds entries by their text." & vbCrLf & vbCrLf & _
            "Options > New Cover Picture: choose a picture for the cover; Default Cover Picture restores the first one." & vbCrLf & vbCrLf & _
            "Help > Registration: enter your name, e-mail and key."
        '
        'FormContent
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 293)
        Me.Controls.Add(Me.txtHelp)
        Me.Text = "SweetDiary Help"

    End Sub

End Class
