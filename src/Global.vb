Imports System.Data.SqlServerCe

Module [Global]

    Friend Const img_Cover As String = "cover.jpg"
    Friend Const img_DefaultCoverImage As String = "cover_image.jpg"

    Friend Const img_Diary As String = "lb_Diary.gif"
    Friend Const img_Friends As String = "lb_Friends.gif"
    Friend Const img_Places As String = "lb_Places.gif"
    Friend Const img_Heart As String = "heart.gif"
    Friend Const img_btnOpen As String = "btn_open.bmp"
    Friend Const img_Ringband As String = "ringband.bmp"
    Friend Const img_Content As String = "lb_Help.gif"
    Friend Const img_Search As String = "lb_Search.gif"

    Friend Const configFile As String = "My Documents\sweetdiary.cfg"
    Friend Const keyFile As String = "My Documents\sweetdiary.key"
    Friend Const strFile As String = "My Documents\SweetDiary.sdf"
    Friend Const strConn As String = "Data Source=" & strFile

    Friend bmpBackground As Bitmap
    Friend bmpCoverImage As Bitmap

    Friend KeyName As String = ""
    Friend KeyEmail As String = ""
    Friend KeyKey As String = ""

    Friend HitSearch As String = ""

    Friend formPlacesLoaded As Boolean = False
    Friend formFriendsLoaded As Boolean = False

    Friend boolFindFriend As Boolean = False
    Friend FindFriend As String = ""
    Friend boolFindPlace As Boolean = False
    Friend FindPlace As String = ""

    ' Cover Image
    Friend ExtCoverImage As String = ""

    ' Menu-State
    Dim menuChecked As String = ""

    ' Array containing all open forms
    Friend arrForms As New  _
       System.Collections.ArrayList

    ' DB Engine and Connection
    Friend dbengine As New System.Data.SqlServerCe.SqlCeEngine       ' dbEngine
    ''' <summary>
    ''' An Id of -1 marks a record not yet in the table. All other fields are text, including
    ''' weight, height and birthdate.
    ''' </summary>
    Friend Structure FriendRec
        Dim Id As Int32
        Dim Name As String
        Dim Phone As String
        Dim Email As String
        Dim City As String
        Dim BirthDate As String
        Dim Hair As String
        Dim Weight As String
        Dim Height As String
        Dim Rating As String
        Dim Note As String
    End Structure
    ' actual Friend data
    Friend frec As New FriendRec
    Friend Structure PlaceRec
        Dim Id As Int32
        Dim Place As String
        Dim Description As String
        Dim Note As String
    End Structure
    ' actual Place data
    Friend prec As New PlaceRec

    ' Retrieve all friends;
    ' friend_id is added as first item to arrayIds
    Friend Sub GetFriends(ByRef bl As Boolean, ByRef cb As ComboBox, ByRef cbI As ComboBox)

        ' block evenhandlers
        bl = True

        ' clear 
        cb.Items.Clear()
        ' cb and cbI are kept in step: the id for the name at index i is at index i of cbI, with
        ' "-1" at index 0 for the dummy entry. Clearing both first keeps that pairing.
        cbI.Items.Clear()

        Dim friendCommand As SqlCeCommand
        Dim friendConnection As New SqlCeConnection(strConn)
        friendCommand = New SqlCeCommand("SELECT friend_id,name FROM friends ORDER BY name", friendConnection)

        friendConnection.Open()
        Dim friendReader As SqlCeDataReader = friendCommand.ExecuteReader()

        ' add dummy friend
        cb.Items.Add("<new friend>")
        cbI.Items.Add("-1")

        While friendReader.Read()

            ' add name
            cb.Items.Add(friendReader("name"))
            ' add id
            cbI.Items.Add(friendReader("friend_id"))

        End While

        ' set to "new friend"
        cb.SelectedIndex = 0
        ' Setting SelectedIndex above raises the change event while bl is still True, so handlers
        ' must skip it. The record is reset to match the dummy entry, which makes the next save an
        ' insert.
        frec.Id = -1

        ' clean up
        friendReader.Close()
        friendConnection.Close()

        ' enable handler
        bl = False

    End Sub

    ' Retrieve all Places;
    ' Place_id is added as first item to arrayIds
    Friend Sub GetPlaces(ByRef bl As Boolean, ByRef cb As ComboBox, ByRef cbI As ComboBox)

        ' block evenhandlers
        bl = True

        ' clear 
        cb.Items.Clear()
        ' Same pairing as for friends: a place name and its id share one index, and index 0 holds
        ' "<new place>" with "-1".
        cbI.Items.Clear()

        Dim PlaceCommand As SqlCeCommand
        Dim PlaceConnection As New SqlCeConnection(strConn)
        PlaceCommand = New SqlCeCommand("SELECT place_id,place FROM places ORDER BY place", PlaceConnection)

        PlaceConnection.Open()
        Dim PlaceReader As SqlCeDataReader = PlaceCommand.ExecuteReader()

        ' add dummy Place
        cb.Items.Add("<new place>")
        cbI.Items.Add("-1")

        While PlaceReader.Read()

            ' add name
            cb.Items.Add(PlaceReader("place"))
            ' add id
            cbI.Items.Add(PlaceReader("place_id"))

        End While

        ' set to "new Place"
        cb.SelectedIndex = 0
        prec.Id = -1

        ' clean up
        PlaceReader.Close()
        PlaceConnection.Close()

        ' enable handler
        bl = False

    End Sub


    ' save current friendrec 
    Friend Sub SaveFriend()

        Dim cmd As SqlCeCommand
        Dim conn As SqlCeConnection
        Dim reader As SqlCeDataReader

        conn = Nothing
        conn = New SqlCeConnection(strConn)
        conn.Open()
        cmd = conn.CreateCommand()

        ' An id of -1 means insert; any other id updates that row. The update also sets the stored
        ' note to "".
        If frec.Id <> -1 Then
            ' Update statement
            frec.Name.Replace("'", "''")
            With cmd
                .CommandText = _
                "UPDATE friends SET " _
                & " Name=@name" _
                & " ,Phone=@phone" _
                & " ,Email=@email" _
                & " ,Birthdate=@birthdate" _
                & " ,City=@city" _
                & " ,Rating=@rating" _
                & " ,Hair=@hair" _
                & " ,Height=@height" _
                & " ,Weight=@weight" _
                & " ,Note=''" _
                & " WHERE friend_id=" & CStr(frec.Id)
                .Parameters.Add(New SqlCeParameter("@name", frec.Name))
                ' Phone, email, birthdate, height and weight have apostrophes removed and must not
                ' be Nothing, or Replace fails. A record from GetOneFriend("-1") has them Nothing
                ' until the form fills them. Name, city and hair go in unchanged, and a Nothing
                ' rating is sent as "".
                .Parameters.Add(New SqlCeParameter("@phone", frec.Phone.Replace("'", "")))
                .Parameters.Add(New SqlCeParameter("@email", frec.Email.Replace("'", "")))
                .Parameters.Add(New SqlCeParameter("@birthdate", frec.BirthDate.Replace("'", "")))
                .Parameters.Add(New SqlCeParameter("@city", frec.City))
                .Parameters.Add(New SqlCeParameter("@rating", If(frec.Rating, "")))
                .Parameters.Add(New SqlCeParameter("@hair", frec.Hair))
                .Parameters.Add(New SqlCeParameter("@height", frec.Height.Replace("'", "")))
                .Parameters.Add(New SqlCeParameter("@weight", frec.Weight.Replace("'", "")))
                .ExecuteNonQuery()
            End With
            conn.Close()

        Else

            ' get Max Id
            With cmd
                .CommandText = "SELECT MAX(friend_id) as maxid FROM friends"
            End With
            reader = cmd.ExecuteReader()
            If (reader.Read() = True) Then
                ' The new id is one above the highest stored id, so with the seeded rows 0 and 1
                ' the first added friend gets 2. Setting frec.Id here makes a later SaveFriend
                ' update this row. On an empty table MAX returns NULL and the first row gets 1.
                frec.Id = If(IsDBNull(reader("maxid")), 0, reader("maxid")) + 1
                ' Insert statement
                With cmd
                    .CommandText = _
                    "INSERT INTO friends (friend_id,name,phone,email,birthdate,city,rating,hair,height,weight,note) VALUES(" & CStr(frec.Id) _
                    & ",@name,@phone,@email,@birthdate,@city,@rating,@hair,@height,@weight,@note)"
                    ' The two replaces cancel out: a run of n apostrophes becomes 2n and then n
                    ' again, so "O'Neil" is stored as "O'Neil". The parameter carries the name as
                    ' typed.
                    .Parameters.Add(New SqlCeParameter("@name", frec.Name.Replace("'", "''").Replace("''", "'")))
                    .Parameters.Add(New SqlCeParameter("@phone", frec.Phone.Replace("'", "")))
                    .Parameters.Add(New SqlCeParameter("@email", frec.Email.Replace("'", "")))
                    .Parameters.Add(New SqlCeParameter("@birthdate", frec.BirthDate.Replace("'", "")))
                    .Parameters.Add(New SqlCeParameter("@city", frec.City))
                    .Parameters.Add(New SqlCeParameter("@rating", If(frec.Rating, "")))
                    .Parameters.Add(New SqlCeParameter("@hair", frec.Hair))
                    .Parameters.Add(New SqlCeParameter("@height", frec.Height.Replace("'", "")))
                    .Parameters.Add(New SqlCeParameter("@weight", frec.Weight.Replace("'", "")))
                    .Parameters.Add(New SqlCeParameter("@note", If(frec.Note, "")))
                    .ExecuteNonQuery()
                End With
            End If
            conn.Close()
        End If

    End Sub

    ' save current placerec 
    Friend Sub SavePlace()

        Dim cmd As SqlCeCommand
        Dim conn As SqlCeConnection
        Dim reader As SqlCeDataReader

        conn = Nothing
        conn = New SqlCeConnection(strConn)
        conn.Open()
        cmd = conn.CreateCommand()

        If prec.Id <> -1 Then
            ' Update statement
            With cmd
                .CommandText = _
                "UPDATE places SET " _
                & " Place=@place" _
                & ",Description=@description" _
                & ",Note=''" _
                & " WHERE place_id=" & CStr(prec.Id)
                .Parameters.Add(New SqlCeParameter("@place", prec.Place))
                .Parameters.Add(New SqlCeParameter("@description", prec.Description))
                .ExecuteNonQuery()
            End With
            conn.Close()

        Else

            ' get Max Id
            With cmd
                .CommandText = "SELECT MAX(place_id) as maxid FROM places"
            End With
            reader = cmd.ExecuteReader()
            If (reader.Read() = True) Then
                ' Same id rule as for friends: the seeded place 1 makes the first new place 2, and
                ' prec.Id keeps the new id so the next save updates it. An empty table gives 1.
                prec.Id = If(IsDBNull(reader("maxid")), 0, reader("maxid")) + 1
                ' Insert statement
                With cmd
                    .CommandText = _
                    "INSERT INTO places (place_id,place,description,note) VALUES(" & CStr(prec.Id) _
                    & ",@place,@description,@note)"
                    .Parameters.Add(New SqlCeParameter("@place", prec.Place))
                    .Parameters.Add(New SqlCeParameter("@description", prec.Description))
                    .Parameters.Add(New SqlCeParameter("@note", If(prec.Note, "")))
                    .ExecuteNonQuery()
                End With
            End If
            conn.Close()
        End If

    End Sub

    ' delete current place record
    Friend Sub DeletePlace()

        ' An id of -1 marks an unsaved place, so there is nothing to delete.
        If prec.Id < 1 Then Exit Sub

        Dim cmd As SqlCeCommand
        Dim conn As SqlCeConnection

        conn = Nothing
        conn = New SqlCeConnection(strConn)
        conn.Open()
        cmd = conn.CreateCommand()

        With cmd
            .CommandText = "DELETE FROM places WHERE place_id=" _
              & CStr(prec.Id)
            .ExecuteNonQuery()
        End With

        conn.Close()

    End Sub

    ' delete current friend record
    Friend Sub DeleteFriend()

        ' -1 is the unsaved "<new friend>" record, so there is nothing to delete. The seeded
        ' friend with id 0 is deleted like any other.
        If frec.Id = -1 Then Exit Sub

        Dim cmd As SqlCeCommand
        Dim conn As SqlCeConnection

        conn = Nothing
        conn = New SqlCeConnection(strConn)
        conn.Open()
        cmd = conn.CreateCommand()

        With cmd
            .CommandText = "DELETE FROM friends WHERE friend_id=" _
              & CStr(frec.Id)
            .ExecuteNonQuery()
        End With

        conn.Close()

    End Sub

    ' Retrieve one specific friend into Friendrec
    Friend Sub GetOneFriend(ByVal recid As String)

        ' clear friendrec
        frec = New FriendRec
        ' recid is parsed before the query, so a non-numeric value fails here before it reaches
        ' the SQL text. For "-1" the record stays empty, with Id -1 and all text fields Nothing.
        frec.Id = CInt(recid)

        ' select if recid > -1 only
        If CDbl(recid) > -1 Then
            Dim friendCommand As SqlCeCommand
            Dim friendConnection As New _
              SqlCeConnection(strConn)

            friendCommand = _
                  New SqlCeCommand("SELECT friend_id,name,phone,email,birthdate,city,hair,height,weight,rating,note FROM friends WHERE friend_id=" & recid, friendConnection)

            friendConnection.Open()
            Dim friendReader As _
                SqlCeDataReader = friendCommand.ExecuteReader()

            ' When no row matches, frec keeps the requested Id and empty fields. Name is cast
            ' directly, so a NULL name fails. The other columns go through Convert.ToString, which
            ' turns NULL into "".
            If friendReader.Read() Then
                frec.Id = friendReader("friend_id")
                frec.Name = friendReader("Name")
                frec.Phone = Convert.ToString(friendReader("Phone"))
                frec.Email = Convert.ToString(friendReader("Email"))
                frec.BirthDate = Convert.ToString(friendReader("BirthDate"))
                frec.City = Convert.ToString(friendReader("City"))
                frec.Hair = Convert.ToString(friendReader("Hair"))
                frec.Height = Convert.ToString(friendReader("Height"))
                frec.Weight = Convert.ToString(friendReader("Weight"))
                frec.Rating = Convert.ToString(friendReader("Rating"))
                frec.Note = Convert.ToString(friendReader("Note"))

            End If
            friendReader.Close()
            friendConnection.Close()
        End If
    End Sub
    ' Retrieve one specific place into Placerec
    Friend Sub GetOnePlace(ByVal recid As String)

        ' clear placerec
        prec = New PlaceRec
        prec.Id = CInt(recid)

        ' select if recid > -1 only
        If CDbl(recid) > -1 Then
            Dim PlaceCommand As SqlCeCommand
            Dim PlaceConnection As New _
              SqlCeConnection(strConn)

            PlaceCommand = _
                  New SqlCeCommand("SELECT place_id,place,description,note FROM places WHERE place_id=" & recid, PlaceConnection)

            PlaceConnection.Open()
            Dim PlaceReader As _
                SqlCeDataReader = PlaceCommand.ExecuteReader()

            If PlaceReader.Read() Then
                prec.Id = PlaceReader("place_id")
                prec.Place = PlaceReader("place")
                prec.Description = Convert.ToString(PlaceReader("description"))
                prec.Note = Convert.ToString(PlaceReader("note"))

            End If
            PlaceReader.Close()
            PlaceConnection.Close()
        End If
    End Sub


    ' read cover image
    Friend Function GetCoverImage() As String
        Dim fn As String = ""
        If System.IO.File.Exists(configFile) Then
            ' read config file
            Dim fconfig As New System.IO.StreamReader(configFile)
            ' Only the first line holds the image path. A missing file gives "", and an empty file
            ' gives Nothing.
            fn = fconfig.ReadLine()
            fconfig.Close()
        End If
        ExtCoverImage = fn
        Return fn
    End Function

    ' save cover image
    Friend Sub SaveCoverImage(ByVal im As String)

        ' save cover image name to config file
        Dim fconfig As New System.IO.StreamWriter(configFile)
        ' The file is recreated each time, so it holds only this one path.
        fconfig.WriteLine(im)

        ' flush buffer and close file
        fconfig.Flush()
        fconfig.Close()
        ' An empty name selects the embedded default image. The first start writes "" here, which
        ' also loads that default.
        ExtCoverImage = im

        ' load cover image
        If im = "" Then
            ' load default image
            bmpCoverImage = LoadBitmapResource(img_DefaultCoverImage)
        Else
            ' LoadBitmap shows a message and returns Nothing when the file cannot be read; the
            ' default image is shown then.
            bmpCoverImage = LoadBitmap(ExtCoverImage)
            If bmpCoverImage Is Nothing Then bmpCoverImage = LoadBitmapResource(img_DefaultCoverImage)
        End If


    End Sub

    ' write key to file
    Friend Sub SaveKey(ByVal name As String, ByVal email As String, ByVal key As String)

        ' save key to file
        Dim fkey As New System.IO.StreamWriter(keyFile)
        With fkey
            .WriteLine(name)
            .WriteLine(email)
            .WriteLine(key)
        End With

        ' flush buffer and close file
        fkey.Flush()
        fkey.Close()
        KeyName = name
        KeyEmail = email
        KeyKey = key

    End Sub

    ' read key from file
    Friend Sub ReadKey(ByRef name As String, ByRef email As String, ByRef key As String)

        ' retrieve key
        Dim fkey As New System.IO.StreamReader(keyFile)
        ' Each value is on its own line. A missing line gives Nothing for that value.
        name = fkey.ReadLine()
        email = fkey.ReadLine()
        key = fkey.ReadLine()
        fkey.Close()

    End Sub

    ' Init on startup
    ' create datafile if not existing
    Friend Sub InitApp()

        ' read/create initial key file
        If Not System.IO.File.Exists(keyFile) Then
            ' create key file
            SaveKey("", "", "")
        Else
            ' The file is read in the order SaveKey writes it: name, email, key.
            ReadKey(KeyName, KeyEmail, KeyKey)
        End If

        ' read/create initial config file
        If Not System.IO.File.Exists(configFile) Then
            ' create cover image
            SaveCoverImage("")
        End If

        ' check for existence of SDF file
        If System.IO.File.Exists(strFile) Then
            ' The schema and sample rows are created only when the file is missing. An existing
            ' file is used as is, even one left by a failed creation below.
            Exit Sub
        End If

        ' not found
        ' create initial datafile

        'create an instance of the engine

        Dim engine As SqlCeEngine
        engine = New SqlCeEngine(strConn)

        ' create the database 

        engine.CreateDatabase()

        ' release the resources
        engine.Dispose()

        ' add tables
        Dim Conn As SqlCeConnection = Nothing
        Try
            Dim Cmd As SqlCeCommand
            Conn = New SqlCeConnection(strConn)
            Conn.Open()
            Cmd = Conn.CreateCommand()

            ' Create Tables
            With Cmd
                ' Diary
                .CommandText = "CREATE TABLE diary (thedate nvarchar(10) PRIMARY KEY,entry ntext,note nvarchar(100))"
                ' There is one row per date: thedate is the key and holds at most 10 characters.
                .ExecuteNonQuery()
                ' Places
                .CommandText = "CREATE TABLE places (place_id integer not null PRIMARY KEY, place nvarchar(80), description ntext, note nvarchar(100))"
                .ExecuteNonQuery()

                ' initial place record
                .CommandText = "INSERT INTO places (place_id,place,description,note) VALUES ('1','Paris','Paris is a beautiful city.','note')"
                .ExecuteNonQuery()

                ' Friends
                .CommandText = "CREATE TABLE friends  ( " _
                & "friend_id integer not null PRIMARY KEY" _
                & " , name nvarchar(60) " _
                & " , phone nvarchar(15)" _
                & " , email nvarchar(80)" _
                & " , city nvarchar(80) " _
                & " , birthdate nvarchar(10) " _
                & " , hair nvarchar(20) " _
                & " , rating nvarchar(15) " _
                & " , weight nvarchar(3) " _
                & " , height nvarchar(3) " _
                & " , note nvarchar(100) " _
                & " )"
                ' Columns are sized tightly: weight and height hold three characters ("170" fits,
                ' "1000" does not) and phone holds fifteen. Longer values sent by SaveFriend will
                ' not fit.
                .ExecuteNonQuery()
                ' initial record for format
                .CommandText = "INSERT INTO friends  " _
                & "(friend_id,name,phone,email,city,birthdate,hair,rating,weight,height,note) " _
                & " VALUES ( " _
                & " '1','Tia Maria','010-1234568','friend1@mail.example','Buenos Aires','1970-01-01','black','hot!','62','170','note'" _
                & " )"

                ' initial record for format
                .ExecuteNonQuery()
                .CommandText = "INSERT INTO friends  " _
                & "(friend_id,name,phone,email,city,birthdate,hair,rating,weight,height,note) " _
                & " VALUES ( " _
                & " '0','Jack Daniels','010-1234567','friend2@mail.example','Birmingham','19700101','gray','So so','80','178','note'" _
                & " )"
                .ExecuteNonQuery()

            End With


        Catch MyCatchedErrorObject As SqlCeException
            ' A failure leaves the new file in place, so the next start skips creation.
            MsgBox("Cannot create SweetDiary Datafile")

        Finally
            Conn.Close()
        End Try


    End Sub

    Friend Function getDiaryEntry(ByVal thedate As String) As String

        Dim res As String = ""

        ' cancel if no date supplied
        If thedate = "" Then
            Return ""
        End If

        '' retrieve from DB
        Dim DiaryCommand As SqlCeCommand
        Dim DiaryConnection As New SqlCeConnection(strConn)
        DiaryCommand = New SqlCeCommand("SELECT entry,note FROM diary WHERE thedate=@thedate", DiaryConnection)
        DiaryCommand.Parameters.Add(New SqlCeParameter("@thedate", thedate))
        DiaryConnection.Open()
        Try
            Dim DiaryReader As SqlCeDataReader = DiaryCommand.ExecuteReader()
            If DiaryReader.Read() Then
                ' An empty string comes back both for a missing date and for an empty entry.
                res = DiaryReader("entry")
            End If
            DiaryReader.Close()
        Catch
            MsgBox("Sorry, could not save this entry")
        End Try
        DiaryConnection.Close()
        Return res

    End Function


    ' save diary entry: create when not existing, update otherwise
    ' save diary entry to database
    Friend Sub SaveDiaryEntry(ByVal thedate As String, ByVal entry As String)

        Dim cmd As SqlCeCommand
        Dim conn As SqlCeConnection
        conn = Nothing
        conn = New SqlCeConnection(strConn)
        conn.Open()
        cmd = conn.CreateCommand()

        If thedate = "" Then
            ' nothing to save
            conn.Close()
            Exit Sub
        Else
            ' get id if entry exists
            With cmd
                .CommandText = "SELECT thedate FROM diary WHERE thedate=@thedate"
                .Parameters.Add(New SqlCeParameter("@thedate", thedate))
            End With
            Dim reader As SqlCeDataReader = cmd.ExecuteReader()
            Dim foundid As String = ""
            ' An existing date is updated and a new one inserted, so a date never gets a second
            ' row.
            If (reader.Read() = True) Then
                foundid = reader("thedate")
                ' Update statement
                With cmd
                    .CommandText = _
                    "UPDATE diary SET " _
                    & "entry=@entry" _
                    & " WHERE thedate=@thedate"
                    ' The command still holds @thedate from the lookup. Clearing it avoids adding
                    ' the same parameter name twice.
                    .Parameters.Clear()
                    .Parameters.Add(New SqlCeParameter("@entry", entry))
                    .Parameters.Add(New SqlCeParameter("@thedate", foundid))
                    .ExecuteNonQuery()
                End With
            Else
                ' Insert Statement
                ' diary: thedate nvarchar(10) PRIMARY KEY,entry ntext,note nvarchar(100)
                With cmd
                    .CommandText = _
                    "INSERT INTO diary (thedate,entry,note) VALUES (@thedate" _
                    & ",@entry" _
                    & ",'')"
                    ' Same reason as for the update: the lookup's @thedate must be removed before
                    ' it is added again.
                    .Parameters.Clear()
                    .Parameters.Add(New SqlCeParameter("@thedate", thedate))
                    .Parameters.Add(New SqlCeParameter("@entry", entry))
                    .ExecuteNonQuery()
                End With
            End If
            conn.Close()
        End If

    End Sub



    ' set menu-file as chosen
    Friend Sub SetMenuFile(ByVal m As String, ByRef md As MenuItem, ByRef mf As MenuItem, ByVal mp As MenuItem)

        ' set menustate checkinfo
        SetMenuFileChecked(m)

        ' reset checks
        md.Checked = GetMenuFileChecked("Diary")
        ' Only the last name passed to SetMenuFileChecked counts, so at most one of Diary, Friends
        ' and Places is ticked. Any other name clears all three.
        mf.Checked = GetMenuFileChecked("Friends")
        mp.Checked = GetMenuFileChecked("Places")


    End Sub

    ' get state of checked menu
    Friend Function GetMenuFileChecked(ByVal menu As String) As Boolean
        If menuChecked = menu Then
            Return True
        Else
            Return False
        End If
    End Function

    ' set state of checked menu
    Friend Sub SetMenuFileChecked(ByVal menu As String)
        menuChecked = menu

    End Sub

    ' open allforms
    Friend Sub OpenAllForms()
        ' These forms are added without a check, so they must not already be in arrForms. OpenForm
        ' then hands out these instances.
        arrForms.Add(New FormDiary())
        arrForms.Add(New FormFriends())
        arrForms.Add(New FormPlaces())
    End Sub

    ' Open Form
    Friend Function OpenForm(ByVal typeForm As Type) As Form

        ' Add form to arrForms
        ' Test if form exists otherwise open it

        Dim boolfound As Boolean = False
        Dim frmFound As Form

        ' Loop through open forms
        For Each frmFound In arrForms

            ' Only one instance per form type is kept, and an open form is returned instead of a
            ' new one. RemoveForm must run when a form closes, or this keeps returning the closed
            ' instance.
            If (frmFound.GetType() Is typeForm) Then
                boolfound = True
                frmFound.Activate()
                Exit For

            End If
        Next frmFound

        ' Test if form is open
        If Not boolfound Then

            ' Form is not open, open it
            ' set classnames
            If typeForm Is GetType(FormDiary) Then
                frmFound = New FormDiary()
            End If

            If typeForm Is GetType(FormFriends) Then
                frmFound = New FormFriends()
            End If

            If typeForm Is GetType(FormPlaces) Then
                frmFound = New FormPlaces()
            End If
            If typeForm Is GetType(FormContent) Then
                frmFound = New FormContent()
            End If
            If typeForm Is GetType(FormSearchDiary) Then
                frmFound = New FormSearchDiary()
            End If
            If typeForm Is GetType(formRegistration) Then
                frmFound = New formRegistration()
            End If
            ' when open add to formcollection
            arrForms.Add(frmFound)
        End If

        Return frmFound

    End Function

    ' remove form from array
    Friend Sub RemoveForm(ByVal frmRemovee As Form)

        arrForms.Remove(frmRemovee)
    End Sub

    ' full text search in diary
    Friend Sub GetDiaryHits(ByRef lbxHits As ListBox, ByVal txt As String)


        lbxHits.Items.Clear()

        '' retrieve from DB
        Dim DiaryCommand As SqlCeCommand
        Dim DiaryConnection As New SqlCeConnection(strConn)
        ' Doubling apostrophes keeps the search text inside the quoted literal. % and _ typed by
        ' the user still act as LIKE wildcards. An empty text gives '%%' and lists every entry
        ' that has text.
        DiaryCommand = New SqlCeCommand("SELECT thedate,entry FROM diary WHERE entry LIKE '%" & txt.Replace("'", "''") & "%' ORDER BY thedate", DiaryConnection)
        DiaryConnection.Open()

        ' select entries
        Dim DiaryReader As SqlCeDataReader = DiaryCommand.ExecuteReader()
        While DiaryReader.Read()
            Dim en As String = DiaryReader("entry")

            ' The preview is at most 22 characters plus "...". A 30-character entry shows its
            ' first 22, and a 10-character entry shows in full, both followed by "...". Dates sort
            ' as text, so the list is in date order only when all dates share one fixed-width,
            ' year-first form.
            lbxHits.Items.Add(DiaryReader("thedate") _
                & ": " _
                & en.Substring(0, IIf(en.Length < 22, en.Length, 22)) & "..." _
                )
        End While

        ' clean up
        DiaryReader.Close()
        DiaryConnection.Close()

    End Sub


    '' Utilities for loading and enabling/disabling bitmaps
    Friend Function LoadBitmapResource(ByVal strName As String) As Bitmap

        ' Load the given bitmap from the assembly's resource stream
        Dim Myasm As Reflection.Assembly
        Myasm = Reflection.Assembly.GetExecutingAssembly()
        Dim stream As IO.Stream
        ' // Load the Bitmap object from the stream in the assembly manifest
        Dim strDot As String = "SweetDiary" & "." & strName
        stream = Myasm.GetManifestResourceStream(strDot)
        ' see if it loaded
        Dim bmp As Bitmap = Nothing
        Try
            bmp = New Bitmap(stream)
        Catch
            MsgBox("Cannot load file " & strDot)
        End Try
        stream.Close()
        Return bmp
    End Function

    ' a bit primitive image loader 
    Friend Function LoadBitmap(ByVal strName As String) As Bitmap

        Dim bmp As Bitmap = Nothing
        Try
            bmp = New Bitmap(strName)
        Catch
            MsgBox("Cannot load file " & strName)
        End Try
        Return bmp

    End Function


    Friend Sub DisposeBitmap(ByRef bmp As Bitmap)
        If bmp Is Nothing Then
            Exit Sub
        End If
        ' bmp is ByRef, so the caller's variable becomes Nothing and a second call does nothing.
        bmp.Dispose()
        bmp = Nothing
    End Sub


End Module
