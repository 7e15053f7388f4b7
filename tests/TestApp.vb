Imports System.IO
Imports SweetDiary

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Starts the program as FormMain does, in a new empty folder, and closes its forms afterwards.
Public MustInherit Class TestApp
    Implements IDisposable

    Protected ReadOnly Main As FormMain

    Protected Sub New()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "sweetdiary-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
        [Global].arrForms.Clear()
        [Global].formFriendsLoaded = False
        [Global].formPlacesLoaded = False
        [Global].KeyName = ""
        [Global].KeyEmail = ""
        [Global].KeyKey = ""
        [Global].HitSearch = ""
        Main = New FormMain()
        Main.Show()
        Pump()
    End Sub

    ' Opens a form behind the registration check, the way the menus do.
    Protected Function Open(Of T As Form)() As T
        Dim f As Form = [Global].OpenForm(GetType(T))
        f.Show()
        Pump()
        Return CType(f, T)
    End Function

    ' Lets the forms handle their pending events.
    Protected Shared Sub Pump(Optional ByVal ms As Integer = 400)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(ms)
        While DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ' Runs the action and answers every message box it shows with the given button.
    Protected Shared Function Answering(ByVal result As DialogResult, ByVal action As Action) As Integer
        Dim shown As Integer = 0
        Dim t As New Timer()
        t.Interval = 200
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal Then
                                       shown += 1
                                       f.DialogResult = result
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return shown
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In [Global].arrForms.ToArray()
            f.Close()
        Next
        Main.Close()
        Pump(100)
    End Sub
End Class
