Imports SweetDiary

Public Class ListTests
    Inherits TestApp

    <Fact>
    Public Sub FindFriendSelectsTheNameMarkedInTheDiary()
        Dim diary As FormDiary = Open(Of FormDiary)()
        ' A lower-case part of the name is marked, so finding Tia Maria relies on a match of part
        ' of the name that ignores case.
        diary.TextBox1.Text = "tia"
        diary.TextBox1.SelectAll()
        diary.MenuCopyToFriends.PerformClick()
        Pump()

        ' OpenForm is used to fetch the friends form the menu opened, so this relies on it
        ' returning that form rather than a new one.
        Dim friends As FormFriends = [Global].OpenForm(GetType(FormFriends))
        Assert.Equal("Tia Maria", friends.cbFriends.Text)
        Assert.Equal("Tia Maria", friends.txtName.Text)
    End Sub

    <Fact>
    Public Sub ReopenedFriendsListIsReadAgain()
        ' The first open and close leave behind whatever the friends form keeps in Global between
        ' openings. The second open must still list every friend.
        Open(Of FormFriends)().Close()
        Pump()

        Dim friends As FormFriends = Open(Of FormFriends)()
        Assert.Equal({"<new friend>", "Jack Daniels", "Tia Maria"}, friends.cbFriends.Items.Cast(Of String)().ToArray())
        ' Index 2 is Tia Maria, after the placeholder and Jack Daniels.
        friends.cbFriends.SelectedIndex = 2
        Assert.Equal("Tia Maria", friends.txtName.Text)
    End Sub

    <Fact>
    Public Sub NewPlaceCanBeAddedToAnEmptyTable()
        Dim places As FormPlaces = Open(Of FormPlaces)()
        ' Paris is the only seeded place, so deleting it leaves the table empty.
        places.cbPlaces.SelectedIndex = 1
        ' Yes answers the delete confirmation box.
        Answering(DialogResult.Yes, AddressOf places.btnDelete.PerformClick)
        Assert.Equal({"<new place>"}, places.cbPlaces.Items.Cast(Of String)().ToArray())

        places.txtPlace.Text = "Rome"
        places.btnSave.PerformClick()
        Assert.Equal({"<new place>", "Rome"}, places.cbPlaces.Items.Cast(Of String)().ToArray())
    End Sub

    <Fact>
    Public Sub FriendWithIdZeroCanBeDeleted()
        Dim friends As FormFriends = Open(Of FormFriends)()
        ' Index 1 is the first seeded friend, Jack Daniels.
        friends.cbFriends.SelectedIndex = 1
        Assert.Equal("Jack Daniels", friends.txtName.Text)
        Answering(DialogResult.Yes, AddressOf friends.btnDelete.PerformClick)
        Assert.Equal({"<new friend>", "Tia Maria"}, friends.cbFriends.Items.Cast(Of String)().ToArray())
    End Sub

    <Fact>
    Public Sub SavingAnAddedFriendAgainUpdatesTheSameRow()
        Dim friends As FormFriends = Open(Of FormFriends)()
        friends.txtName.Text = "Nora Fielding"
        friends.txtPhone.Text = "555-0101"
        friends.btnSave.PerformClick()
        friends.txtPhone.Text = "555-0202"
        ' The second save carries a different phone number. The list below still shows the name
        ' once, so the save updated the row it had added.
        friends.btnSave.PerformClick()

        Assert.Equal({"<new friend>", "Jack Daniels", "Nora Fielding", "Tia Maria"}, friends.cbFriends.Items.Cast(Of String)().ToArray())
        ' Moving to the placeholder and back reloads the fields from the stored row, so the phone
        ' checked is the saved one and not text left in the box.
        friends.cbFriends.SelectedIndex = 0
        friends.cbFriends.SelectedIndex = 2
        Assert.Equal("555-0202", friends.txtPhone.Text)
    End Sub

    <Fact>
    Public Sub MenusBringAnOpenFormForward()
        Dim diary As FormDiary = Open(Of FormDiary)()
        Dim friends As FormFriends = Open(Of FormFriends)()
        ' Instead of a second diary, the diary menu must bring the already open one forward.
        friends.MenuDiary.PerformClick()
        Pump()
        Assert.Same(diary, Form.ActiveForm)

        Dim places As FormPlaces = Open(Of FormPlaces)()
        places.MenuDiary.PerformClick()
        Pump()
        diary.TextBox1.Text = "par"
        diary.TextBox1.SelectAll()
        ' The copy must find Paris from the marked "par", bring the open places form forward and
        ' fill its text box.
        diary.MenuCopyToPlaces.PerformClick()
        Pump()
        Assert.Same(places, Form.ActiveForm)
        Assert.Equal("Paris", places.txtPlace.Text)
    End Sub

End Class
