' Shows and edits one diary entry per date, using the date picker's text as the key both for
' loading with getDiaryEntry and for saving with SaveDiaryEntry when the text box is validated.
' The constructor swaps a code-built picker into the place of a designer label. Menu handlers call
' SetMenuFile and then open other forms through OpenForm. The copy handlers pass the selected text
' to those forms through the shared FindFriend and FindPlace values. On activation, a pending
' HitSearch value moves the picker to a date found by search.
Imports Microsoft.WindowsCE.Forms

Public Class FormDiary

    Public frmFriends As New FormFriends
    Public frmPlaces As New FormPlaces

    Private WithEvents m_picker As SweetDiary.DateTimePickerControl.DateTimePicker

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The picker is built in code and takes the label's exact position and size, so the
        ' designer layout decides where it appears. The label is then removed so only the picker
        ' occupies that slot.
        Me.m_picker = New SweetDiary.DateTimePickerControl.DateTimePicker()
        Me.m_picker.Location = Me.labelPlaceholder.Location
        Me.m_picker.Size = Me.labelPlaceholder.Size
        Me.Controls.Add(m_picker)
        Me.Controls.Remove(Me.labelPlaceholder)

        '' make sure we are using the short date format
        Me.m_picker.Format = SweetDiary.DateTimePickerControl.DateTimePickerFormat.Short
        ' Keeps the picker above any control that overlaps its area.
        Me.m_picker.BringToFront()

    End Sub

    Private Sub FormDiary_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' The bitmaps are loaded again on every paint and disposed at the end of the handler.
        Dim bmpWallCover As Bitmap = LoadBitmapResource(img_Ringband)
        Dim bmpHeart As Bitmap = LoadBitmapResource(img_Heart)
        Dim bmpTitle As Bitmap = LoadBitmapResource(img_Diary)
        Dim flash As Graphics = Me.CreateGraphics()
        Dim img As New Imaging.ImageAttributes
        ' A key range of white to white makes only pure white pixels transparent. This applies to
        ' the title and hearts, which are drawn with these attributes.
        img.SetColorKey(System.Drawing.Color.White, System.Drawing.Color.White)
        ' The wall cover is drawn first and without the key, so it stays opaque and the later
        ' images layer on top of it.
        flash.DrawImage(bmpWallCover, 0, 0)
        flash.DrawImage(bmpTitle, New Rectangle(24, 6, bmpTitle.Width, bmpTitle.Height), 0, 0, bmpTitle.Width, bmpTitle.Height, GraphicsUnit.Pixel, img)
        flash.DrawImage(bmpHeart, New Rectangle(40, 44, bmpHeart.Width, bmpHeart.Height), 0, 0, bmpHeart.Width, bmpHeart.Height, GraphicsUnit.Pixel, img)
        flash.DrawImage(bmpHeart, New Rectangle(135, 28, bmpHeart.Width, bmpHeart.Height), 0, 0, bmpHeart.Width, bmpHeart.Height, GraphicsUnit.Pixel, img)
        flash.DrawImage(bmpHeart, New Rectangle(184, 242, bmpHeart.Width, bmpHeart.Height), 0, 0, bmpHeart.Width, bmpHeart.Height, GraphicsUnit.Pixel, img)
        ' The cover image is scaled into a fixed 40 by 43 box whatever its own size. It is not
        ' loaded in this handler, so it is not disposed here.
        flash.DrawImage(bmpCoverImage, New Rectangle(184, 16, 40, 43), New Rectangle(0, 0, bmpCoverImage.Width, bmpCoverImage.Height), GraphicsUnit.Pixel)
        flash.Dispose()
        img.Dispose()
        DisposeBitmap(bmpWallCover)
        DisposeBitmap(bmpTitle)
        DisposeBitmap(bmpHeart)
    End Sub

    Private Sub FormDiary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetMenuFile("Diary", MenuDiary, MenuFriends, MenuPlaces)
        ' The Short format set in the constructor fixes the text used as the entry key, so the
        ' same date always maps to the same entry.
        Me.TextBox1.Text = getDiaryEntry(m_picker.Text)

    End Sub

    Private Sub MenuFriends_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFriends.Click
        SetMenuFile("Friends", MenuDiary, MenuFriends, MenuPlaces)
        Dim frmFriends As Form = OpenForm(GetType(FormFriends))
        frmFriends.Show()
    End Sub

    Private Sub MenuPlaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPlaces.Click
        SetMenuFile("Places", MenuDiary, MenuFriends, MenuPlaces)
        Dim frmPlaces As Form = OpenForm(GetType(FormPlaces))
        frmPlaces.Show()
    End Sub

    Private Sub MenuDiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDiary.Click
        SetMenuFile("Diary", MenuDiary, MenuFriends, MenuPlaces)
        Dim frmDiary As Form = OpenForm(GetType(FormDiary))
        frmDiary.Show()
    End Sub

    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        ' Saves under whichever date the picker shows when the text box is validated.
        SaveDiaryEntry(m_picker.Text, TextBox1.Text)
    End Sub

    Private Sub sipMain_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sipMain.EnabledChanged
        If sipMain.Enabled Then
            ' Bottom of the text box sits one pixel into the keyboard area. For example, a client
            ' height of 268, top of 64 and keyboard height of 80 give 268 - 64 - 80 + 1 = 125.
            TextBox1.Height = Me.ClientSize.Height - TextBox1.Top - sipMain.Bounds.Height + 1
        Else
            ' Fixed height used while the input panel is disabled.
            TextBox1.Height = 176
        End If
    End Sub

    ''' <summary>
    ''' Handles both GotFocus and Activated, so it runs again when the user returns from another
    ''' form.
    ''' </summary>
    Private Sub FormDiary_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, MyBase.Activated
        SetMenuFile("Diary", MenuDiary, MenuFriends, MenuPlaces)
        TextBox1.SelectionStart = TextBox1.TextLength
        Me.TextBox1.Focus()
        If HitSearch <> "" Then
            m_picker.Text = HitSearch
            ' Clearing HitSearch makes each search hit apply only once.
            HitSearch = ""
        End If
    End Sub

    Private Sub MenuCopyToFriends_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCopyToFriends.Click
        ' An empty selection only shows a message, and no form is opened.
        If TextBox1.SelectedText = "" Then
            MsgBox("Please select a friend's name to find.")
        Else
            FindFriend = TextBox1.SelectedText
            ' Collapses the selection to the start of the text before the friends form opens.
            TextBox1.Select(0, 0)
            Dim frmFriends As Form = OpenForm(GetType(FormFriends))
            frmFriends.Show()

        End If
    End Sub

    Private Sub FormDiary_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RemoveForm(Me)
    End Sub

    Private Sub MenuCopyToPlaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCopyToPlaces.Click
        If TextBox1.SelectedText = "" Then
            MsgBox("Please select a place to find.")
        Else
            FindPlace = TextBox1.SelectedText
            TextBox1.Select(0, 0)
            Dim frmPlaces As Form = OpenForm(GetType(FormPlaces))
            frmPlaces.Show()
        End If
    End Sub

    Private Sub m_picker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_picker.ValueChanged
        ' Replaces whatever the text box holds with the stored entry for the new date. The caret
        ' is then put at the end of that text.
        Me.TextBox1.Text = getDiaryEntry(m_picker.Text)
        TextBox1.SelectionStart = TextBox1.TextLength
        Me.TextBox1.Focus()
    End Sub

    Private Sub MenuSearchDiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSearchDiary.Click
        ' Unlike the other menu handlers, this one makes no SetMenuFile call before opening the
        ' search form.
        Dim frmSearchDiary As Form = OpenForm(GetType(FormSearchDiary))
        frmSearchDiary.Show()
    End Sub
End Class
