' Drives one window that browses a MySQL table of films and their tracks. On load it checks for a
' newer release, then background workers fill a film list, a track list for the chosen film, a
' poster and a label. Buttons and a double click play or open a track's URL. ListBox3 holds every
' film name and ListBox2 shows the ones matching TextEdit1; the selection in ListBox2 drives the
' track query into ListBox1, and ListBox1's selection drives the URL queries. When one worker
' completes it starts the next step, and the poster worker restarts itself after every pass.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Public Class Form1

    Public Sub New()
        ' Skins are registered and the default style is chosen before the designer builds the
        ' controls, so the controls are created with the skin already in place.
        InitSkins()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Public Sub InitSkins()
        DevExpress.Skins.SkinManager.EnableFormSkins()
        DevExpress.UserSkins.BonusSkins.Register()
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle("DevExpress Style")

    End Sub
    '
    '<----------------------------------================Checking For New Updates===============================---------------------------------------------------------->
    '
    Sub CheckForUpdates()
        Try
            ' An older copy of the file is deleted first, because DownloadFile without its
            ' overwrite argument throws when the target file already exists.
            Dim path As String = Application.StartupPath & "/version.txt"
            Dim currentVersion As String = My.Application.Info.Version.ToString
            If My.Computer.FileSystem.FileExists(path) Then
                My.Computer.FileSystem.DeleteFile(path)
            End If
            My.Computer.Network.DownloadFile("https://downloads.example/BollyBoxHD/version.txt", path)
            Dim latestVersion As String = My.Computer.FileSystem.ReadAllText(path)
            If Not currentVersion = latestVersion Then
                MsgBox("A new version Of BollyBox HD is available and ready to download.")
                Process.Start("https://downloads.example/BollyBoxHD/BollyBox%20HD.msi")
            Else

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckForUpdates()
        ' Must be set before the workers start, because their DoWork handlers write to labels, the
        ' progress panel and the player directly from worker threads. The list boxes, which the user
        ' types and clicks into meanwhile, are read and filled on the form's thread through Invoke.
        Control.CheckForIllegalCrossThreadCalls = False
        ' Worker 1 loads the film names and worker 4 fills LabelControl4; neither depends on the
        ' other.
        BackgroundWorker1.RunWorkerAsync()
        BackgroundWorker4.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim dbconnect As New MySqlConnection(My.Settings.ConnectionString), cmdList As New MySqlCommand, moviename As MySqlDataReader

        cmdList.Connection = dbconnect

        cmdList.CommandText = "SELECT DISTINCT MOVIENAME FROM musicdb"
        Try
            dbconnect.Open()
            moviename = cmdList.ExecuteReader

            ' Invoke is synchronous, so the worker waits while each lambda runs on the form's
            ' thread, and the reader is never advanced while a lambda is reading its current row.
            Invoke(Sub()
                       ListBox1.Items.Clear()
                       ListBox2.Items.Clear()
                       ListBox3.Items.Clear()
                   End Sub)

            While moviename.Read
                Invoke(Sub()
                           ' ListBox3 keeps the full list that the filter in TextEdit1_TextChanged
                           ' rebuilds ListBox2 from.
                           ListBox3.Items.Add(moviename.Item("MOVIENAME"))
                           ListBox2.Items.Add(moviename.Item("MOVIENAME"))
                       End Sub)

            End While

            moviename.Close()
            dbconnect.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbconnect.Close()
        End Try
    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ProgressPanel1.Visible = True

        Dim dbconnect As New MySqlConnection(My.Settings.ConnectionString), cmdList As New MySqlCommand, trackname As MySqlDataReader

        cmdList.Connection = dbconnect

        cmdList.CommandText = "SELECT DISTINCT TRACKNAME FROM musicdb WHERE MOVIENAME=@movie"
        ' The selection is read on the form's thread. With nothing selected,
        ' Convert.ToString(Nothing) gives an empty string, so the query looks for a film with an
        ' empty name.
        cmdList.Parameters.AddWithValue("@movie", Convert.ToString(Invoke(Function() ListBox2.SelectedItem)))
        Try
            dbconnect.Open()
            trackname = cmdList.ExecuteReader

            While trackname.Read
                Invoke(Sub() ListBox1.Items.Add(trackname.Item("TRACKNAME")))
            End While

            trackname.Close()
            dbconnect.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbconnect.Close()
        End Try
    End Sub

    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        ProgressPanel1.Visible = True

        Dim dbconnect As New MySqlConnection(My.Settings.ConnectionString), cmdList As New MySqlCommand, url As MySqlDataReader

        cmdList.Connection = dbconnect

        cmdList.CommandText = "SELECT DISTINCT URL FROM musicdb WHERE TRACKNAME=@track"
        cmdList.Parameters.AddWithValue("@track", Convert.ToString(Invoke(Function() ListBox1.SelectedItem)))
        Try
            dbconnect.Open()
            url = cmdList.ExecuteReader

            While url.Read
                ' Each row overwrites the player's URL, so when a track name has several URLs the
                ' last row read is the one played.
                AxWindowsMediaPlayer1.URL = CStr(url.Item("URL"))
            End While

            url.Close()
            dbconnect.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbconnect.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the workers, this query runs on the form's thread, so the window stays unresponsive
    ''' until the database answers.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Try
            Dim dbconnect As New MySqlConnection(My.Settings.ConnectionString), cmdList As New MySqlCommand, url As MySqlDataReader

            cmdList.Connection = dbconnect

            cmdList.CommandText = "SELECT DISTINCT URL FROM musicdb WHERE TRACKNAME=@track"
            cmdList.Parameters.AddWithValue("@track", Convert.ToString(ListBox1.SelectedItem))
            Try
                dbconnect.Open()
                url = cmdList.ExecuteReader
                While url.Read
                    WebBrowser1.Navigate(CStr(url.Item("URL")))
                    ' The progress panel is hidden only once a row is read or an error is shown;
                    ' if no row is read, it stays as it was.
                    ProgressPanel1.Visible = False

                End While

                url.Close()
                dbconnect.Close()

            Catch ex As Exception
                MsgBox(ex.Message)
                ProgressPanel1.Visible = False
            Finally
                dbconnect.Close()
            End Try

        Catch ex As Exception

        End Try

    End Sub

    Private Sub TextEdit1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextEdit1.TextChanged

        ListBox2.Items.Clear()

        ' Itm is typed Object, so Contains is late-bound. On the film names it is a case-sensitive
        ' substring test, and empty text matches every item, which restores the whole list.
        For Each Itm In ListBox3.Items
            If Itm.contains(TextEdit1.Text) Then ListBox2.Items.Add(Itm)

        Next

    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        ProgressPanel1.Visible = False
    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        Try
            BackgroundWorker3.RunWorkerAsync()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Chaining here means that after the film list loads, tracks are fetched for whatever ListBox2
    ''' then has selected.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            BackgroundWorker2.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ListBox2_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.Click
        Try
            ' The default collage is shown until the poster worker replaces it with the selected
            ' film's poster.
            PictureBox1.Image = My.Resources.collage
            ListBox1.Items.Clear()

            ' RunWorkerAsync throws on a busy worker, and the catch drops that error. The
            ' getposter loop restarts itself, so it is usually busy, but every pass reads the
            ' selection again and so picks up the new film anyway.
            BackgroundWorker2.RunWorkerAsync()
            getposter.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Try
            Dim dbconnect As New MySqlConnection(My.Settings.ConnectionString), cmdList As New MySqlCommand, url As MySqlDataReader

            cmdList.Connection = dbconnect

            cmdList.CommandText = "SELECT DISTINCT URL FROM musicdb WHERE TRACKNAME=@track"
            cmdList.Parameters.AddWithValue("@track", Convert.ToString(ListBox1.SelectedItem))
            Try
                dbconnect.Open()
                url = cmdList.ExecuteReader
                While url.Read
                    Dim link As String = CStr(url.Item("URL"))
                    Dim linkUri As Uri = Nothing
                    ' Only absolute http or https links are handed to Process.Start, which opens
                    ' them with the system's default handler; any other text is skipped.
                    If Uri.TryCreate(link, UriKind.Absolute, linkUri) AndAlso
                        (linkUri.Scheme = Uri.UriSchemeHttp OrElse linkUri.Scheme = Uri.UriSchemeHttps) Then
                        Process.Start(link)
                    End If
                    ProgressPanel1.Visible = False

                End While

                url.Close()
                dbconnect.Close()

            Catch ex As Exception
                MsgBox(ex.Message)
                ProgressPanel1.Visible = False
            Finally
                dbconnect.Close()
            End Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        ProgressPanel1.Visible = False
    End Sub


    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        ' A press while the films are still loading is dropped: the load under way finishes the
        ' list, and RunWorkerAsync would throw InvalidOperationException on the busy worker.
        If BackgroundWorker1.IsBusy Then Exit Sub
        ' Clearing the text fires TextChanged, which refills ListBox2 from the old ListBox3. That
        ' is why ListBox2 is cleared again afterwards, before worker 1 reloads everything.
        TextEdit1.Text = ""
        ListBox1.Items.Clear()
        ListBox3.Items.Clear()
        ListBox2.Items.Clear()
        BackgroundWorker1.RunWorkerAsync()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Scrolls LabelControl2 left by 3 pixels per tick. Once its right edge passes 0 it jumps
        ' to the group's right edge. With a width of 120: at X = -118 the edge is 2, so it moves
        ' to -121; on the next tick the edge is -1, so X is set to GroupControl1.Width.
        If LabelControl2.Location.X + LabelControl2.Width < 0 Then
            LabelControl2.Location = New Point(GroupControl1.Width, LabelControl2.Location.Y)
        Else
            LabelControl2.Location = New Point(LabelControl2.Location.X - 3, LabelControl2.Location.Y)
        End If
    End Sub


    Private Sub BackgroundWorker4_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker4.DoWork
        Try
            Dim dbconnect As New MySqlConnection(My.Settings.ConnectionString), cmdList As New MySqlCommand, last As MySqlDataReader
            cmdList.Connection = dbconnect

            cmdList.CommandText = "SELECT DA FROM musicdb WHERE DA IN ( SELECT MAX(ID) FROM musicdb GROUP BY ID)"
            Try
                dbconnect.Open()
                last = cmdList.ExecuteReader
                While last.Read
                    ' LabelControl4 ends with the DA value of the last row read. If no rows come
                    ' back, the label keeps its designer text.
                    LabelControl4.Text = CStr(last.Item("DA"))
                End While
                last.Close()
                dbconnect.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                dbconnect.Close()
            End Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureEdit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureEdit1.Click
        Try
            Process.Start("https://social.example/BollyBox-HD")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub getposter_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles getposter.DoWork
        Try

            Dim dbconnect As New MySqlConnection(My.Settings.ConnectionString), cmdList As New MySqlCommand, poster As MySqlDataReader
            cmdList.Connection = dbconnect

            ' SELECT * returns every track row for the film, so the poster is decoded once per row
            ' and the last row's image is the one left showing.
            cmdList.CommandText = "SELECT * FROM musicdb WHERE MOVIENAME=@movie"
            cmdList.Parameters.AddWithValue("@movie", Convert.ToString(Invoke(Function() ListBox2.SelectedItem)))
            Dim ImageBinary As Byte()
            Try
                dbconnect.Open()
                poster = cmdList.ExecuteReader
                While poster.Read
                    ' A POSTER that is not a byte array, such as DBNull, makes this cast throw.
                    ' The inner catch swallows that silently and the cycle goes on.
                    ImageBinary = CType(poster("POSTER"), Byte())
                    ' The stream is not disposed, because Image.FromStream needs its stream to
                    ' stay open for as long as the image is in use.
                    Dim MS As New IO.MemoryStream(ImageBinary)
                    ' Set on the form's thread: this loop never stops, and an image set from the
                    ' worker races the box's own painting. The image it replaces is freed.
                    Invoke(Sub()
                               Dim shown As Image = PictureBox1.Image
                               PictureBox1.Image = System.Drawing.Image.FromStream(MS)
                               shown.Dispose()
                           End Sub)
                End While
                poster.Close()
                dbconnect.Close()
            Catch ex As Exception

            Finally
                dbconnect.Close()
            End Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub getposter_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles getposter.RunWorkerCompleted
        ' Restarting here makes the poster query repeat without end for whatever film is selected
        ' at the time. Each pass runs the query again and disposes the image it replaces.
        getposter.RunWorkerAsync()
    End Sub
End Class
