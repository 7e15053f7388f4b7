' Searches the diary and jumps to a chosen entry. The search button fills the list box with hits
' for the typed text. Choosing a hit stores its date in HitSearch, then opens and shows the diary
' form. The paint handler draws the ring-band background, then the search image with white made
' transparent.
Imports System.Drawing.Imaging

Public Class FormSearchDiary
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub FormSearchDiary_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim bmBack As Bitmap = LoadBitmapResource(img_Ringband)
        Dim bm As Bitmap = LoadBitmapResource(img_Search)

        Dim g As Graphics = Me.CreateGraphics()
        Dim imageatt As ImageAttributes = New ImageAttributes
        ' Mapping the range white-to-white makes only pure white pixels transparent, and only in
        ' the search image.
        imageatt.SetColorKey(Color.White, Color.White)

        g.DrawImage(bmBack, 0, 0)
        g.DrawImage(bm, New Rectangle(24, 6, bm.Width, bm.Height), 0, 0, bm.Width, bm.Height, GraphicsUnit.Pixel, imageatt)
        g.Dispose()
        imageatt.Dispose()

        DisposeBitmap(bmBack)
        DisposeBitmap(bm)

    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        GetDiaryHits(lbxHits, txtSearch.Text)
    End Sub

    Private Sub lbxHits_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxHits.SelectedIndexChanged
        ' The event also fires with index -1 when the selection is cleared.
        If lbxHits.SelectedIndex = -1 Then Exit Sub
        ' A hit reads "date: text"; the diary's focus handler moves to the date in HitSearch.
        Dim hit As String = lbxHits.SelectedItem
        ' Keeps only the text before the first ": ", so "a: b: c" gives "a".
        HitSearch = hit.Substring(0, hit.IndexOf(": "))
        Dim frmDiary As Form = OpenForm(GetType(FormDiary))
        frmDiary.Show()
    End Sub

    Private Sub FormSearchDiary_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RemoveForm(Me)
    End Sub
End Class
