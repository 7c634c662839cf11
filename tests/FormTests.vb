Imports System.Drawing
Imports System.Reflection
Imports MySql.Data.MySqlClient

' Each test runs Form1 as the program creates it (My.Forms.Form1, the main form of My.Application),
' on rows of its own in the music_test database.
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' This is the program's shared default settings object, so a change made here changes the
    ''' connection string the form uses.
    ''' </summary>
    Private Shared ReadOnly Settings As DBollybox.My.MySettings = DBollybox.My.MySettings.Default
    ''' <summary>
    ''' If the setting lacks this exact text, spaces included, Replace changes nothing and the tests
    ''' use the program's own database.
    ''' </summary>
    Private Shared ReadOnly TestDatabase As String = Settings.ConnectionString.Replace("database = music", "database = music_test")
    ''' <summary>
    ''' Holds the text of each message box the timer closed, in the order found.
    ''' </summary>
    Private ReadOnly boxes As New Concurrent.ConcurrentQueue(Of String)
    ''' <summary>
    ''' Fires at once and then every 50 ms on a thread-pool thread, for as long as this test
    ''' instance lives.
    ''' </summary>
    Private ReadOnly boxCloser As New Threading.Timer(AddressOf CloseMessageBoxes, Nothing, 0, 50)

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test starts from the test connection
        ' string and an empty musicdb table, even after a test has altered the setting.
        Settings("ConnectionString") = TestDatabase
        Sql("DELETE FROM musicdb")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing disposes the shown form, so the next test's My.Forms.Form1 creates a new form.
        DBollybox.My.MyProject.Forms.Form1.Close()
        boxCloser.Dispose()
    End Sub

    Private Shared Sub Sql(text As String, ParamArray values As Object())
        ' Each value becomes the parameter @0, @1 and so on, in order, matching the placeholders
        ' in the text.
        Using connection As New MySqlConnection(TestDatabase), command As New MySqlCommand(text, connection)
            For i = 0 To values.Length - 1
                command.Parameters.AddWithValue("@" & i, values(i))
            Next
            connection.Open()
            command.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Sub AddTrack(movie As String, track As String, Optional url As String = "http://127.0.0.1/song.mp3", Optional poster As Byte() = Nothing)
        Sql("INSERT INTO musicdb (MOVIENAME, TRACKNAME, URL, POSTER) VALUES (@0, @1, @2, @3)", movie, track, url, poster)
    End Sub

    ' A message box is modal, on whichever thread showed it: its text is kept and it is closed.
    Private Sub CloseMessageBoxes(state As Object)
        ' The box type is found by its name and its text is read from a non-public field, so this
        ' relies on internals of the Windows Forms implementation in use. ToArray takes a snapshot
        ' before any box is closed.
        For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToArray()
            boxes.Enqueue(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
            ' The box's own thread closes it, since this timer thread does not own its window.
            box.BeginInvoke(New Action(AddressOf box.Close))
        Next
    End Sub

    ' Pumps the form's messages until the condition holds or ten seconds pass.
    Private Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim deadline = Now.AddSeconds(10)
        ' The loop needs DoEvents: the BackgroundWorker completion handlers and form timers run on
        ' this thread only while messages are pumped.
        While Not condition() AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        ' Checking once more counts a condition that turns true right at the deadline.
        Return condition()
    End Function

    Private Shared Function Idle(f As Form1) As Boolean
        Return Not (f.BackgroundWorker1.IsBusy OrElse f.BackgroundWorker2.IsBusy OrElse f.BackgroundWorker3.IsBusy OrElse f.BackgroundWorker4.IsBusy)
    End Function

    Private Shared Function Start() As Form1
        Dim f = DBollybox.My.MyProject.Forms.Form1
        f.Show()
        ' Start returns only after every worker has finished, and fails the test if that takes
        ' over ten seconds.
        Assert.True(WaitFor(Function() Idle(f)))
        Return f
    End Function

    ' A user's click on a list item: the item is selected, then the control raises the event.
    Private Shared Sub ClickItem(list As ListBox, item As String, Optional eventMethod As String = "OnClick")
        list.SelectedItem = item
        ' OnClick and OnDoubleClick are protected members of Control, so they are raised through
        ' reflection after the selection is made, as a mouse click would be.
        GetType(Control).GetMethod(eventMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
        Assert.True(WaitFor(Function() Idle(DirectCast(list.FindForm(), Form1))))
    End Sub

    ' A user's typing: each character reaches the box as the window message WM_CHAR.
    Private Shared Sub TypeInto(box As TextBox, text As String)
        For Each c In text
            ' Going through WndProc runs the box's KeyPress handling, which a Text assignment
            ' skips, so the TextEdit mask applies.
            GetType(TextBox).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {Message.Create(box.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)})
        Next
    End Sub

    Private Shared Function Items(list As ListBox) As String()
        ' CStr assumes every list item is a string or converts to one.
        Return list.Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToArray()
    End Function

    <Fact>
    Public Sub StartListsEachFilmOnceAndScrollsTheBanner()
        AddTrack("KHILADI", "Title Song")
        AddTrack("KHILADI", "Dance Mix")
        AddTrack("DIL SE", "Chaiyya")
        Dim f = Start()
        ' KHILADI has two tracks but appears once. ListBox2 must be sorted, while ListBox3 may be
        ' in any order, hence the OrderBy.
        Assert.Equal({"DIL SE", "KHILADI"}, Items(f.ListBox2))
        Assert.Equal({"DIL SE", "KHILADI"}, Items(f.ListBox3).OrderBy(Function(n) n))
        Assert.Empty(f.ListBox1.Items)
        Dim x = f.LabelControl2.Left
        ' The banner must move left within ten seconds.
        Assert.True(WaitFor(Function() f.LabelControl2.Left < x))
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub LastUpdatedShowsTheDateThatTheGivenQueryReturns()
        Sql("INSERT INTO musicdb (ID, MOVIENAME, TRACKNAME, URL, DA) VALUES (7, 'KHILADI', 'Title Song', 'u', '7'), (8, 'DIL SE', 'Chaiyya', 'u', '2026')")
        ' "7" is the DA of the row with ID 7, not that of the higher ID 8.
        Assert.Equal("7", Start().LabelControl4.Text)
    End Sub

    <Fact>
    Public Sub SearchNarrowsTheFilmsCaseSensitivelyAndTakesOnlyUppercase()
        For Each movie In {"KHILADI", "KHAMOSH", "DIL SE", "Khoon"}
            AddTrack(movie, "Title Song")
        Next
        Dim f = Start()
        ' A Text assignment skips the mask. "KH" matches KHILADI and KHAMOSH but not Khoon.
        f.TextEdit1.Text = "KH"
        Assert.Equal({"KHAMOSH", "KHILADI"}, Items(f.ListBox2))
        f.TextEdit1.Text = ""
        Assert.Equal(4, f.ListBox2.Items.Count)
        ' The mask refuses the lowercase "s", leaving "SE", which matches only DIL SE.
        TypeInto(f.TextEdit1, "sSE")
        Assert.Equal("SE", f.TextEdit1.Text)
        Assert.Equal({"DIL SE"}, Items(f.ListBox2))
        ' Typing while the films are still loading.
        Sql("INSERT INTO musicdb (MOVIENAME, TRACKNAME, URL) SELECT CONCAT('FILM ', seq), 'Title Song', 'u' FROM seq_1_to_1000")
        f.SimpleButton3.PerformClick()
        While f.BackgroundWorker1.IsBusy
            ' The search text flips between KH and DIL while the load runs, and the full list must
            ' still end with all 1004 films.
            f.TextEdit1.Text = If(f.TextEdit1.Text = "KH", "DIL", "KH")
            Application.DoEvents()
        End While
        Assert.Equal(1004, f.ListBox3.Items.Count)
    End Sub

    <Fact>
    Public Sub PickingAFilmListsItsTracksAndShowsItsPoster()
        Dim poster As New IO.MemoryStream
        ' A 3 by 2 image, so its size tells it apart from the collage shown for a film without a
        ' poster.
        Using image As New Bitmap(3, 2)
            image.Save(poster, Imaging.ImageFormat.Png)
        End Using
        AddTrack("KHILADI", "Title Song", poster:=poster.ToArray())
        AddTrack("KHILADI", "Dance Mix", poster:=poster.ToArray())
        AddTrack("DIL SE", "Chaiyya")
        Dim f = Start()
        ClickItem(f.ListBox2, "DIL SE")
        Assert.Equal({"Chaiyya"}, Items(f.ListBox1))
        ' DIL SE has no poster, so the collage resource is shown.
        Assert.Equal(DBollybox.My.Resources.collage.Size, f.PictureBox1.Image.Size)
        ' The poster keeps being read while the film stays picked.
        Dim later = Now.AddSeconds(3)
        ' The result is ignored: WaitFor only pumps messages here for three seconds.
        WaitFor(Function() Now > later)
        ClickItem(f.ListBox2, "KHILADI")
        Assert.Equal({"Dance Mix", "Title Song"}, Items(f.ListBox1))
        Assert.True(WaitFor(Function() f.PictureBox1.Image.Size = New Size(3, 2)))
        ' Each new read of the poster replaces the image shown before and frees it.
        Dim shown = f.PictureBox1.Image
        Assert.True(WaitFor(Function() f.PictureBox1.Image IsNot shown))
        ' GDI+ throws ArgumentException when a disposed Image is used, which shows that the
        ' earlier image was freed.
        Assert.ThrowsAny(Of ArgumentException)(Function() shown.Width)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub DoubleClickingATrackPlaysItsUrl()
        AddTrack("KHILADI", "Title Song", "http://127.0.0.1/title.mp3")
        AddTrack("KHILADI", "Dance Mix", "http://127.0.0.1/dance.mp3")
        Dim f = Start()
        ClickItem(f.ListBox2, "KHILADI")
        ClickItem(f.ListBox1, "Dance Mix", "OnDoubleClick")
        ' Only the double-clicked track's URL may reach the player.
        Assert.Equal("http://127.0.0.1/dance.mp3", f.AxWindowsMediaPlayer1.URL)
    End Sub

    <Fact>
    Public Sub DownloadTwoOpensOnlyWebLinks()
        AddTrack("KHILADI", "Title Song", "http://127.0.0.1/title.mp3")
        AddTrack("KHILADI", "Dance Mix", "ftp://127.0.0.1/dance.mp3")
        Dim f = Start()
        ClickItem(f.ListBox2, "KHILADI")
        ' Dance Mix has an ftp link, so pressing the button must open nothing and show no box.
        f.ListBox1.SelectedItem = "Dance Mix"
        f.SimpleButton2.PerformClick()
        Assert.Empty(boxes)
        ' Mono on Linux fails Process.Start of a web link, and the button shows that error.
        Dim expected = Assert.ThrowsAny(Of Exception)(Sub() Process.Start("http://127.0.0.1/title.mp3")).Message
        f.ListBox1.SelectedItem = "Title Song"
        f.SimpleButton2.PerformClick()
        ' Exactly one box, carrying the same error that Process.Start gave directly.
        Assert.Equal(expected, Assert.Single(boxes))
    End Sub

    <Fact>
    Public Sub RefreshClearsTheSearchAndReloadsTheFilms()
        AddTrack("KHILADI", "Title Song")
        Dim f = Start()
        ClickItem(f.ListBox2, "KHILADI")
        f.TextEdit1.Text = "KH"
        AddTrack("DIL SE", "Chaiyya")
        f.SimpleButton3.PerformClick()
        ' A second press while the films are still loading.
        f.SimpleButton3.PerformClick()
        ' Both presses must settle into one load that lists both films.
        Assert.True(WaitFor(Function() Idle(f) AndAlso f.ListBox2.Items.Count = 2))
        Assert.Equal("", f.TextEdit1.Text)
        Assert.Equal({"DIL SE", "KHILADI"}, Items(f.ListBox2))
        Assert.Empty(f.ListBox1.Items)
    End Sub

    <Fact>
    Public Sub UpdateCheckDownloadsTheVersionAndStaysQuietWhenItIsTheSame()
        Dim path = Application.StartupPath & "/version.txt"
        ' The file is removed first, so its contents afterwards can only come from the update
        ' check run by Start.
        IO.File.Delete(path)
        Start()
        Assert.Equal(DBollybox.My.MyProject.Application.Info.Version.ToString, IO.File.ReadAllText(path))
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub DatabaseErrorsAreShown()
        ' Port 1 is expected to refuse connections. This needs "Port=3306" to appear exactly in
        ' the setting.
        Settings("ConnectionString") = TestDatabase.Replace("Port=3306", "Port=1")
        Dim closed As New MySqlConnection(Settings.ConnectionString)
        Dim expected = Assert.ThrowsAny(Of Exception)(Sub() closed.Open()).Message
        Start()
        ' At least two boxes must appear, and each must carry the connection error.
        Assert.True(WaitFor(Function() boxes.Count >= 2))
        Assert.All(boxes, Sub(text) Assert.Equal(expected, text))
    End Sub
End Class
