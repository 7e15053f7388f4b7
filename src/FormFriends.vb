' Runs a Windows form for browsing, adding, editing and deleting friend records through
' module-level helpers and the shared record frec. The name list cbFriends is kept index-aligned
' with the id list cbFriendIds. Picking a name loads that record into the text boxes. Save and
' Delete act through frec and then reload both lists. The shared flag formFriendsLoaded limits
' list loading to once per open form, and FindFriend carries a name set elsewhere that is located
' when this form is activated.
Option Explicit On
Imports System.Data.SqlServerCe
Imports System.Drawing

Partial Public Class FormFriends

    ''' <summary>
    ''' While True, cbFriends_SelectedIndexChanged ignores index changes, so scanning the list does
    ''' not load records; it is also handed to GetFriends.
    ''' </summary>
    Private boolReading As Boolean = False

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub FormFriends_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The flag is cleared on Close, and the GotFocus handler calls this method while it is
        ' False, so each open form reads the list once.
        If Not formFriendsLoaded Then
            GetFriends(boolReading, cbFriends, cbFriendIds)
            SetMenuFile("Friends", MenuDiary, MenuFriends, MenuPlaces)
            formFriendsLoaded = True
        End If
    End Sub

    Private Sub FormFriends_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim rband, rdraw As Bitmap
        Dim gr As Graphics
        Dim ia As System.Drawing.Imaging.ImageAttributes

        '----- Load graphics from embedded resources
        rband = LoadBitmapResource(img_Ringband)
        ' Both bitmaps are loaded and disposed on every paint.
        rdraw = LoadBitmapResource(img_Friends)

        '----- Draw graphics
        gr = Me.CreateGraphics
        ia = New System.Drawing.Imaging.ImageAttributes
        ' A key range of White to White makes only pure white pixels of the friends image
        ' transparent, so the band shows through.
        ia.SetColorKey(Color.White, Color.White)
        gr.DrawImage(rband, 0, 0)
        gr.DrawImage(rdraw, New Rectangle(24, 6, rdraw.Width, rdraw.Height), _
                            0, 0, rdraw.Width, rdraw.Height, GraphicsUnit.Pixel, ia)
        gr.Dispose()
        ia.Dispose()

        '----- Housekeeping
        DisposeBitmap(rband)
        DisposeBitmap(rdraw)

    End Sub

    Private Sub MenuFriends_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFriends.Click

        Dim objForm As Form
        SetMenuFile("Friends", MenuDiary, MenuFriends, MenuPlaces)
        objForm = OpenForm(GetType(SweetDiary.FormFriends))
        objForm.Show()
    End Sub

    Private Sub MenuPlaces_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuPlaces.Click

        Dim objForm As Form
        SetMenuFile("Places", MenuDiary, MenuFriends, MenuPlaces)
        objForm = OpenForm(GetType(SweetDiary.FormPlaces))
        objForm.Show()
    End Sub

    Private Sub MenuDiary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDiary.Click
        Dim objForm As Form
        SetMenuFile("Diary", MenuDiary, MenuFriends, MenuPlaces)
        objForm = OpenForm(GetType(SweetDiary.FormDiary))
        objForm.Show()
    End Sub

	Private Sub FormFriends_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus, MyBase.Activated
        Dim x, ln As Integer, c As String, y As Boolean

		If Not formFriendsLoaded Then
			FormFriends_Load(Me, New System.EventArgs)
		Else
			SetMenuFile("Friends", MenuDiary, MenuFriends, MenuPlaces)
		End If

		' if friend selected in Find form, go to friend on this form
		If FindFriend <> "" And Not boolFindFriend Then
			FindFriend = FindFriend.Trim()
			' Set before the search so that a GotFocus or Activated raised during it, for example
			' when the message box closes, does not run the search again.
			boolFindFriend = True
			ln = FindFriend.Length
			y = False
			boolReading = True
			For x = 0 To cbFriends.Items.Count - 1
				c = cbFriends.Items(x)
				' This is a case-insensitive prefix match, and the first hit wins: "an" finds
				' "Anna" before "Andy" if Anna is listed first. The length check keeps Substring
				' from throwing on names shorter than the search text.
				If c.Length >= ln AndAlso c.ToLower.Substring(0, ln) = FindFriend.ToLower Then
					y = True
					Exit For
				End If
			Next
			boolReading = False

			If y Then
				' boolReading is False again here, so a changed index fires SelectedIndexChanged,
				' which loads the record.
				cbFriends.SelectedIndex = x
			Else
				' An Id of -1 makes btnDelete_Click return without deleting.
				frec.Id = -1
				MsgBox("Friend '" & FindFriend & "' not found." & vbCrLf & _
						"Please enter a new record for your friend.")
				cbFriends.SelectedIndex = 0
				' The name is set after the selection, so loading entry 0 does not overwrite it.
				txtName.Text = FindFriend
			End If
			' Clearing the name stops later activations from searching again.
			FindFriend = ""
			boolFindFriend = False
		End If
	End Sub

	Private Sub cbFriends_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFriends.SelectedIndexChanged
		If Not (boolReading) And cbFriends.SelectedIndex > -1 Then
			' Both lists share indexes, so this picks the matching id, and GetOneFriend fills frec
			' from it.
			cbFriendIds.SelectedIndex = cbFriends.SelectedIndex
			GetOneFriend(cbFriendIds.Text)
			txtName.Text = frec.Name
			txtPhone.Text = frec.Phone
			txtEmail.Text = frec.Email
			txtCity.Text = frec.City
			txtBirthDate.Text = frec.BirthDate
			txtHair.Text = frec.Hair
			txtHeight.Text = frec.Height
			txtWeight.Text = frec.Weight
			cbRating.Text = frec.Rating
		End If
	End Sub

	Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
		If txtName.Text = "" Then
			MsgBox("Please enter a Name.")
			txtName.Focus()
		Else
			frec.Name = txtName.Text
			frec.Phone = txtPhone.Text
			frec.Email = txtEmail.Text
			frec.BirthDate = txtBirthDate.Text
			frec.City = txtCity.Text
			frec.Hair = txtHair.Text
			frec.Height = txtHeight.Text
			frec.Weight = txtWeight.Text
			frec.Rating = cbRating.Text
			' Note is always saved as an empty string.
			frec.Note = ""
			SaveFriend()
			GetFriends(boolReading, cbFriends, cbFriendIds)
			' Setting Text after the reload selects the saved name again.
			cbFriends.Text = frec.Name
		End If
	End Sub

	Private Sub btnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click
		txtName.Text = ""
		txtPhone.Text = ""
		txtEmail.Text = ""
		txtCity.Text = ""
		txtBirthDate.Text = ""
		txtHair.Text = ""
		txtHeight.Text = ""
		txtWeight.Text = ""
		cbRating.Text = ""
	End Sub

	Private Sub FormFriends_Close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
		RemoveForm(Me)
		' The next instance reads the list again.
		formFriendsLoaded = False
	End Sub

	Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		If frec.Id = -1 Then Exit Sub
		' DefaultButton2 makes No the default answer.
		If MsgBox("Delete this record?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
			DeleteFriend()
			GetFriends(boolReading, cbFriends, cbFriendIds)
			cbFriends.SelectedIndex = 0
			' Clears the fields after the list moves to its first entry.
			btnReset_Click(Me, New EventArgs)
		End If
	End Sub

End Class
