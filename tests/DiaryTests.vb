Imports SweetDiary

Public Class DiaryTests
    Inherits TestApp

    ''' <summary>
    ''' Single throws unless exactly one DateTimePicker sits directly in the diary's Controls.
    ''' </summary>
    Private Shared Function Picker(ByVal diary As FormDiary) As DateTimePicker
        Return diary.Controls.OfType(Of DateTimePicker)().Single()
    End Function

    ' Types the entry into the diary and leaves the text box, which saves it.
    Private Shared Sub Write(ByVal diary As FormDiary, ByVal day As Date, ByVal entry As String)
        Picker(diary).Value = day
        diary.TextBox1.Text = entry
        ' Validation runs without moving the focus, so the next Write's picker change already
        ' finds this entry stored.
        diary.ValidateChildren()
    End Sub

    <Fact>
    Public Sub DiaryKeepsOneEntryPerDate()
        Dim diary As FormDiary = Open(Of FormDiary)()
        Write(diary, #3/1/2026#, "Met Tia in town")
        Write(diary, #3/2/2026#, "Rain all day")
        ' Writing the first date again must replace its text rather than add a second entry, which
        ' the last assert checks.
        Write(diary, #3/1/2026#, "Met Tia in Paris")

        Picker(diary).Value = #3/2/2026#
        Assert.Equal("Rain all day", diary.TextBox1.Text)
        Picker(diary).Value = #3/1/2026#
        Assert.Equal("Met Tia in Paris", diary.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub SearchListsHitsAndHandsTheDateToTheDiary()
        Dim diary As FormDiary = Open(Of FormDiary)()
        Write(diary, #3/1/2026#, "Met Tia in town")
        Write(diary, #3/2/2026#, "Rain all day")
        ' The date text is read back from the picker rather than formatted here, so the expected
        ' hit follows the machine's short date format.
        Dim day As String = Picker(diary).Text
        ' Moving the picker off the second date makes the later asserts prove that selecting a hit
        ' moved it back.
        Picker(diary).Value = #3/1/2026#

        Dim search As FormSearchDiary = Open(Of FormSearchDiary)()
        search.txtSearch.Text = "rain"
        search.btnSearch.PerformClick()
        ' The lower-case search still matches "Rain all day". The single hit pairs that date with
        ' the text and ends in "...".
        Assert.Equal({day & ": Rain all day..."}, search.lbxHits.Items.Cast(Of String)().ToArray())

        search.lbxHits.SelectedIndex = 0
        ' Selecting the hit sets HitSearch and shows the diary; pumping lets the diary handle its
        ' activation and move the picker.
        Pump()
        Assert.Same(diary, Form.ActiveForm)
        Assert.Equal(day, Picker(diary).Text)
        Assert.Equal("Rain all day", diary.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub KeyboardPanelMakesRoomForItselfInTheDiary()
        Dim diary As FormDiary = Open(Of FormDiary)()
        ' Enabling the stub panel raises EnabledChanged, and the diary resizes its text box in
        ' response.
        diary.sipMain.Enabled = True
        ' The box reaches one pixel into the panel, which fills the bottom of the client area.
        Assert.Equal(diary.ClientSize.Height - diary.sipMain.Bounds.Height + 1, diary.TextBox1.Bottom)
        diary.sipMain.Enabled = False
        ' With the panel off again, the box goes back to 176 pixels high.
        Assert.Equal(176, diary.TextBox1.Height)
    End Sub

End Class
