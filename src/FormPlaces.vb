' Lets the user browse, edit, save and delete places. The names in cbPlaces and the ids in
' cbPlaceIds are matched by index. Picking a name selects the id at the same index, loads that
' record into the shared prec and copies it into the text boxes. Save and delete act on prec and
' then refill both lists. When the form gets focus, any pending FindPlace text is matched against
' the names as a prefix, ignoring case.
Imports System.Drawing.Imaging

Public Class FormPlaces
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' True while the code itself changes cbPlaces, so cbPlaces_SelectedIndexChanged skips those
    ''' changes. It is also passed to GetPlaces whenever the lists are refilled.
    ''' </summary>
    Dim boolReading As Boolean = False

    Private Sub FormPlaces_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load can run from the Load event and again from GotFocus or Activated, and this flag
        ' turns the second call into a no-op.
        If formPlacesLoaded Then Exit Sub

        ' read initial values from database and populate fields
        GetPlaces(boolReading, cbPlaces, cbPlaceIds)
        SetMenuFile("Places", MenuDiary, MenuFriends, MenuPlaces)
        formPlacesLoaded = True

    End Sub

    Private Sub FormPlaces_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim bmBack As Bitmap = LoadBitmapResource(img_Ringband)
        Dim bm As Bitmap = LoadBitmapResource(img_Places)

        Dim g As Graphics = Me.CreateGraphics()
        Dim imageatt As ImageAttributes = New ImageAttributes
        ' White pixels in the overlay image are drawn as transparent, so the ringband background
        ' shows through behind it.
        imageatt.SetColorKey(Color.White, Color.White)

        g.DrawImage(bmBack, 0, 0)
        g.DrawImage(bm, New Rectangle(24, 6, bm.Width, bm.Height), 0, 0, bm.Width, bm.Height, GraphicsUnit.Pixel, imageatt)
        g.Dispose()
        imageatt.Dispose()

        ' Both bitmaps are loaded again on every paint, so each one is released here.
        DisposeBitmap(bmBack)
        DisposeBitmap(bm)

    End Sub

    Private Sub MenuFriends_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFriends.Click
        SetMenuFile("Friends", MenuDiary, MenuFriends, MenuPlaces)
        Dim f As Form = OpenForm(GetType(FormFriends))
        f.Show()
    End Sub

    Private Sub MenuPlaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPlaces.Click
        SetMenuFile("Places", MenuDiary, MenuFriends, MenuPlaces)
        Dim f As Form = OpenForm(GetType(FormPlaces))
        f.Show()
    End Sub

    Private Sub MenuDiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDiary.Click
        SetMenuFile("Diary", MenuDiary, MenuFriends, MenuPlaces)
        Dim f As Form = OpenForm(GetType(FormDiary))
        f.Show()
    End Sub

    Private Sub FormPlaces_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, MyBase.Activated

        If Not formPlacesLoaded Then
            FormPlaces_Load(Me, New System.EventArgs)
        Else
            SetMenuFile("Places", MenuDiary, MenuFriends, MenuPlaces)
        End If

        ' There is either nothing to search for or a search is already under way.
        If (FindPlace = "") Or boolFindPlace Then Exit Sub

        FindPlace = FindPlace.Trim
        ' MsgBox below takes the focus, so Activated fires again when it closes. This flag stops
        ' the search from running a second time.
        boolFindPlace = True

        ' try to find the name of the place
        Dim i As Integer
        Dim j As Integer
        Dim n As Integer = FindPlace.Length
        Dim st As String
        Dim boolFound As Boolean = False

        boolReading = True
        ' progress through the memory variables
        For j = 0 To (cbPlaces.Items.Count() - 1)
            st = cbPlaces.Items(j)
            ' The length check stops Substring from throwing on shorter names. For example,
            ' FindPlace "lon" (n=3) skips "Lo" and matches "London", because
            ' "london".Substring(0,3) is "lon". The first match wins.
            If (st.Length >= n) AndAlso (st.ToLower.Substring(0, n) = FindPlace.ToLower) Then
                i = j
                boolFound = True
                Exit For
            End If
        Next

        ' This is cleared before setting SelectedIndex so that the handler loads the matched
        ' record into the fields.
        boolReading = False
        If (boolFound = True) Then
            cbPlaces.SelectedIndex = i
        Else
            ' An Id of -1 marks the record as new, and btnDelete_Click treats it as having nothing
            ' to delete.
            prec.Id = -1
            MsgBox("Place '" & FindPlace & "' not found." & vbCrLf & "Please enter a new record for this place.")
            ' Selecting index 0 fires the handler, which fills the text boxes from that record, so
            ' the searched name must be written into txtPlace afterwards.
            cbPlaces.SelectedIndex = 0
            txtPlace.Text = FindPlace
        End If

        FindPlace = ""
        boolFindPlace = False

    End Sub

    Private Sub FormPlaces_Close(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        RemoveForm(Me)
        ' The next instance reads the list again.
        formPlacesLoaded = False
    End Sub

    Private Sub cbPlaces_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPlaces.SelectedIndexChanged
        ' A SelectedIndex of -1 means no entry is selected.
        If boolReading Or (cbPlaces.SelectedIndex <= -1) Then Exit Sub
        ' the user selected a place. Use the Id to get the record
        cbPlaceIds.SelectedIndex = cbPlaces.SelectedIndex
        ' This fills prec, which the next two lines read.
        GetOnePlace(cbPlaceIds.Text)

        txtPlace.Text = prec.Place
        txtDescription.Text = prec.Description
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If (txtPlace.Text = "") Then
            MsgBox("Please enter the name of the place.")
            txtPlace.Focus()
            Exit Sub
        End If

        prec.Place = txtPlace.Text
        prec.Description = txtDescription.Text
        prec.Note = ""
        SavePlace()

        ' The list is reloaded so it reflects the saved name, and the saved name is then shown in
        ' the combo box.
        GetPlaces(boolReading, cbPlaces, cbPlaceIds)
        cbPlaces.Text = prec.Place
    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
        txtPlace.Text = ""
        txtDescription.Text = ""
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If prec.Id = -1 Then Exit Sub
        Dim i As Integer
        ' DefaultButton2 makes No the default, so pressing Enter does not delete the record.
        i = MsgBox("Delete this record?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2)
        If i = MsgBoxResult.No Then Exit Sub
        DeletePlace()

        GetPlaces(boolReading, cbPlaces, cbPlaceIds)

        ' The fields are cleared first, and selecting index 0 then loads the first record into
        ' them through the handler.
        btnReset_Click(Me, New System.EventArgs)
        cbPlaces.SelectedIndex = 0
    End Sub
End Class
