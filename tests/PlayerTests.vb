Imports System.IO
Imports System.Reflection
Imports System.Globalization
Imports System.Threading
Imports MP3_Player
Imports MP3_Player.Module1
Imports WMPLib
Imports Xunit

''' <summary>
''' The jobs, tried through Form1 as the program joins it. A timer answers the modal boxes and
''' dialogs and notes what they said.
''' </summary>
Public Class PlayerTests
    Implements IDisposable

    ''' <summary>
    ''' The shared constructor rebuilds this folder once per run, so files left from an earlier run
    ''' can't change the listings.
    ''' </summary>
    Private Shared ReadOnly temp As String = Path.Combine(Path.GetTempPath(), "mp3test")
    ' The music folder, as the program writes paths.
    Private Shared ReadOnly musik As String = Replace(Path.Combine(temp, "Musik"), "/", "\")
    Private form As Form1
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread even while a modal box runs its own message
    ''' loop, so boxes shown inside Start or PerformClick are still answered.
    ''' </summary>
    Private ReadOnly watcher As New Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly seen As New List(Of String)
    ''' <summary>
    ''' When this is set, dialogs are filled in and confirmed here instead of being closed.
    ''' </summary>
    Private answer As Action(Of Form)

    ''' <summary>
    ''' Musik gets three tracks of different lengths and rates, written in the order c, a, b so that
    ''' any sorting is the program's own, plus a text file and a subfolder Unter with one track.
    ''' </summary>
    Shared Sub New()
        If Directory.Exists(temp) Then Directory.Delete(temp, True)
        Directory.CreateDirectory(Path.Combine(temp, "Musik", "Unter"))
        Mp3(Path.Combine(temp, "Musik", "c.mp3"), 20, 96)
        Mp3(Path.Combine(temp, "Musik", "a.mp3"), 8, 64)
        Mp3(Path.Combine(temp, "Musik", "b.mp3"), 30, 128)
        File.WriteAllText(Path.Combine(temp, "Musik", "notes.txt"), "")
        Mp3(Path.Combine(temp, "Musik", "Unter", "x.mp3"), 30, 128)
    End Sub

    Public Sub New()
        ' xUnit makes an instance per test; deleting the ini files starts each test from the
        ' defaults, and zufall is reset because module fields outlive a test.
        For Each ini As String In {"MP3 Player.ini", "Settings.ini", "Color.ini", "Font.ini"}
            File.Delete(apath() & ini)
        Next
        zufall = False
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
        AddHandler watcher.Tick, AddressOf Answer_Dialogs
        watcher.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing Timer1 stops its ticks; form is Nothing when a test never starts the program.
        watcher.Dispose()
        If form IsNot Nothing Then form.Timer1.Dispose() : form.Dispose()
    End Sub

    ' Writes a silent MPEG-1 layer III file (44.1 kHz, mono): frames of a header and zeros.
    Private Shared Sub Mp3(ByVal datei As String, ByVal sekunden As Integer, ByVal kbit As Integer)
        ' A frame is 144000 × kbit \ 44100 bytes: 313 at 96, 417 at 128 and 208 at 64.
        Dim frame(144000 * kbit \ 44100 - 1) As Byte
        frame(0) = &HFF : frame(1) = &HFB : frame(3) = &HC0
        ' The rate's position in this list fills the upper four bits, so 96 gives 7, which is
        ' &H70; kbit must be one of the listed rates.
        frame(2) = CByte(Array.IndexOf(New Integer() {0, 32, 40, 48, 56, 64, 80, 96, 112, 128}, kbit) << 4)
        Using s As FileStream = File.Create(datei)
            ' Each frame holds 1152 samples: 20 seconds give 765 frames, 19.98 s, shown as 00:19;
            ' 8 seconds give 306 frames, just under 8 s.
            For i As Integer = 1 To sekunden * 44100 \ 1152
                s.Write(frame, 0, frame.Length)
            Next
        End Using
    End Sub

    Private Sub Answer_Dialogs(ByVal sender As Object, ByVal e As EventArgs)
        ' This works on a snapshot, since closing forms changes OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If TypeOf f Is Form1 Then Continue For
            ' A form with a private msgbox_text field is recorded with that text and closed, even
            ' while answer is set; any other form goes to answer, or, when answer is not set, is
            ' recorded with an empty text and closed.
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text Is Nothing And answer IsNot Nothing Then
                answer(f)
            Else
                seen.Add(f.Text & ": " & If(text Is Nothing, "", text.GetValue(f)))
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Writes "MP3 Player.ini" (folder, last file, unc) and starts the program.</summary>
    Private Sub Start(Optional ByVal folder As String = Nothing, Optional ByVal uncx As String = "")
        File.WriteAllLines(apath() & "MP3 Player.ini", {If(folder, musik), "", uncx})
        Restart()
    End Sub

    Private Sub Restart()
        ' This stops the old timer, so only the newest form's timer keeps ticking.
        If form IsNot Nothing Then form.Timer1.Dispose()
        form = New Form1()
        ' Show runs Form1's Load, and watcher answers its shareware notice before Show returns.
        form.Show()
    End Sub

    Private Shared Sub Raise(ByVal target As Object, ByVal name As String, ByVal e As EventArgs)
        ' This invokes the protected On… method of the target's runtime type, raising the event as
        ' the control itself would, without real input.
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Private Sub Tap(ByVal row As Integer)
        form.ListView1.SelectedItems.Clear()
        form.ListView1.Items(row).Selected = True
        Raise(form.ListView1, "OnItemActivate", EventArgs.Empty)
    End Sub

    Private Sub Tick()
        ' This runs one tick at once, whatever the interval, so status and track changes happen
        ' exactly when the test asks for them.
        Raise(form.Timer1, "OnTick", EventArgs.Empty)
    End Sub

    Private Sub Key(ByVal k As Keys)
        Raise(form, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    Private Function Rows() As String()
        Return form.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    Private Function Icons() As Integer()
        Return form.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.ImageIndex).ToArray()
    End Function

    Private Function Player() As WindowsMediaPlayer
        Return GetType(Form1).GetField("w", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    <Fact>
    Public Sub Start_OpensOnThePlayerListAndShowsTheSharewareNotice()
        Start()
        Assert.Equal({"File/Folder...", "Play", "Pause", "Stop", "Previous", "Next", "Random"}, Rows())
        Assert.Equal("Exit", form.MenuItem1.Text)
        Assert.True(form.Timer1.Enabled)
        Assert.Contains("Touch MP3 Player.Net: This shareware version plays 10 seconds of each title.", seen)
    End Sub

    <Fact>
    Public Sub Start_InGerman_ByTheSystemLanguage()
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("de-DE")
        Start()
        Assert.Equal({"Datei/Ordner...", "Play", "Pause", "Stop", "Zurück", "Vor", "Zufall"}, Rows())
        Assert.Equal("Beenden", form.MenuItem1.Text)
        Assert.Contains("Touch MP3 Player.Net: Diese Shareware-Version spielt von jedem Titel 10 Sekunden.", seen)
    End Sub

    <Fact>
    Public Sub Browse_ListsFoldersThenFiles_EntersAndGoesUpToTheRoot()
        Start()
        Tap(0)
        Assert.Equal({"..", "Unter", "a.mp3", "b.mp3", "c.mp3", "notes.txt"}, Rows())
        ' By row, the icons are 8 for the up entry, 5 for a folder, 0 for an MP3 file and 15 for
        ' any other file.
        Assert.Equal({8, 5, 0, 0, 0, 15}, Icons())
        Tap(5)
        Assert.Equal(0, pIndex)
        Assert.Equal(6, Rows().Length)
        Tap(1)
        Assert.Equal({"..", "x.mp3"}, Rows())
        Tap(0)
        Assert.Equal("Unter", Rows()(1))
        Tap(0)
        Assert.Equal({"..", "Musik"}, Rows())
        Tap(0)
        ' Two more steps up reach the root, whose first row is My Pocket PC with icon 7; this
        ' needs the temp folder to sit directly below the root.
        Tap(0)
        Assert.Equal({"My Pocket PC", 7}, {Rows()(0), Icons()(0)})
        Dim tmp As Integer = Array.IndexOf(Rows(), verz11(Path.GetTempPath()))
        Tap(0)
        Assert.Equal(tmp, Array.IndexOf(Rows(), verz11(Path.GetTempPath())))
        Tap(tmp)
        Assert.Contains("mp3test", Rows())
    End Sub

    <Fact>
    Public Sub PlayFile_PlaysIt_BuildsTheSortedPlaylist_AndShowsItsOwnNumber()
        Start()
        Tap(0)
        ' Row 3 plays b.mp3; the playlist holds the three MP3 files, sorted and starting at index
        ' 1, without notes.txt.
        Tap(3)
        Assert.Equal(1, pIndex)
        Assert.Equal("Playlist OK", form.Label1.Text)
        Assert.Equal({"a.mp3", "b.mp3", "c.mp3"}, playlist.Skip(1).Select(Function(p) datei12(p)).ToArray())
        Assert.Equal("b.mp3", datei12(Player().URL))
        Assert.Equal("Playing", Player().status)
        Tick()
        Assert.StartsWith("2/3 ", form.Label2.Text)
        Tap(5)
        Assert.Equal("c.mp3", datei12(Player().URL))
    End Sub

    <Fact>
    Public Sub Transport_PlayPauseStopPreviousNextRandom_AndTheMenu()
        Start()
        Tap(0)
        ' Row 2 plays a.mp3; player rows 1 to 6 are Play, Pause, Stop, Previous, Next and Random.
        Tap(2)
        Tap(2)
        Assert.Equal("Paused", Player().status)
        Tap(1)
        Assert.Equal("Playing", Player().status)
        Tap(6)
        Assert.True(zufall)
        Tap(3)
        Assert.Equal("Stopped", Player().status)
        Assert.False(zufall)
        ' Previous wraps from track 1 to track 3, and Next wraps from track 3 back to track 1.
        Tap(4)
        Assert.Equal({3, "c.mp3", "Playing"}, {pp, datei12(Player().URL), Player().status})
        Tap(5)
        Assert.Equal({1, "a.mp3"}, {pp, datei12(Player().URL)})
        form.MenuItem9.PerformClick()
        Assert.Equal("Paused", Player().status)
        form.MenuItem8.PerformClick()
        Assert.Equal("Playing", Player().status)
        form.MenuItem10.PerformClick()
        Assert.Equal("Stopped", Player().status)
    End Sub

    <Fact>
    Public Sub Status_EachTick_AndTheNextOrARandomTrackNexSecondsBeforeTheEnd()
        Start()
        Tap(0)
        Tap(4)
        Tick()
        ' Right after the start the position reads 00:00 and the duration 00:19, and rate index 7
        ' shows as 96 Kbit.
        Assert.Equal({"Playing", "3/3 00:00|00:19", "c.mp3", "96 Kbit"}, {form.Label1.Text, form.Label2.Text, form.Label3.Text, form.Label4.Text})
        Tap(5)
        ' a.mp3 is just under 8 s long, so at nex seconds before 8 the tick starts track 2.
        Player().controls.currentPosition = 8 - nex
        Tick()
        Assert.Equal({2, "b.mp3"}, {pp, datei12(Player().URL)})
        Tap(4)
        ' In Random mode the same point picks a random entry and adds RND to the status.
        Tap(6)
        Player().controls.currentPosition = 8 - nex
        Tick()
        Assert.Equal("Playing RND", form.Label1.Text)
        Assert.InRange(pp, 1, 3)
        Assert.Equal(playlist(pp), Player().URL)
    End Sub

    <Fact>
    Public Sub Shareware_At10Seconds_PlaysTheNextEntry_OrStopsWithOne()
        Start()
        Tap(0)
        Tap(4)
        Assert.True(Share)
        ' Share is set, so at 10 seconds the tick leaves c.mp3, track 3 of 3, and wraps to track
        ' 1.
        Player().controls.currentPosition = 10
        Tick()
        Assert.Equal({1, "a.mp3", "Playing"}, {pp, datei12(Player().URL), Player().status})
        Tap(0)
        Tap(1)
        ' x.mp3 in Unter makes a playlist of one, so the same tick stops the player instead.
        Tap(1)
        Player().controls.currentPosition = 10
        Tick()
        Assert.Equal("Stopped", Player().status)
    End Sub

    <Fact>
    Public Sub SoundList_SpeakerOnMuteLouderTurnDown_AndPictureBox7()
        Start()
        Key(Keys.Right)
        Assert.Equal({"Speaker on", "Mute", "Louder", "Turn down", "Screen off", "Turn off"}, Rows())
        Dim w As WindowsMediaPlayer = Player()
        ' Louder is row 2 and Turn down is row 3: 50 rises to 60, 95 stays at 95, 3 falls to 0 and
        ' 0 stays at 0.
        For Each s In {New With {.row = 2, .von = 50, .zu = 60}, New With {.row = 2, .von = 95, .zu = 95},
                       New With {.row = 3, .von = 3, .zu = 0}, New With {.row = 3, .von = 0, .zu = 0}}
            w.settings.volume = s.von
            Tap(s.row)
            Assert.Equal(s.zu, w.settings.volume)
        Next
        Assert.Equal("Loudness: 0 %", form.Label1.Text)
        Tap(1)
        Assert.Equal({"Mute", True, False}, {form.Label1.Text, w.settings.mute, form.Timer1.Enabled})
        Tap(0)
        Assert.Equal({"Speaker on", False, True}, {form.Label1.Text, w.settings.mute, form.Timer1.Enabled})
        Raise(form.PictureBox7, "OnClick", EventArgs.Empty)
        Assert.True(w.settings.mute)
    End Sub

    <Fact>
    Public Sub ScreenOffAndTurnOff_FromTheSoundListAndThePictureBoxes()
        Start()
        Key(Keys.Right)
        Dim device As New StringWriter
        ' Device.PocketPC only writes to the console, so its output is caught here and the console
        ' is restored below.
        Console.SetOut(device)
        ' Screen off and Turn off, then PictureBox4 and PictureBox3, give display off and power
        ' off twice.
        Tap(4)
        Tap(5)
        Raise(form.PictureBox4, "OnClick", EventArgs.Empty)
        Raise(form.PictureBox3, "OnClick", EventArgs.Empty)
        Console.SetOut(New StreamWriter(Console.OpenStandardOutput()) With {.AutoFlush = True})
        Assert.Equal("Device: display 0 off|Device: power off|Device: display 0 off|Device: power off|", Replace(device.ToString(), Environment.NewLine, "|"))
        Assert.True(form.Visible)
    End Sub

    <Fact>
    Public Sub Navigation_KeysAndPictureBoxesCycleTheLists_AndMoveTheSelection()
        Start()
        Dim lists As New List(Of Integer)
        ' Starting from 1, Right counts up and Left counts down, modulo 3; PictureBox2 acts as
        ' Right and PictureBox1 as Left.
        For Each k As Keys In {Keys.Right, Keys.Right, Keys.Right, Keys.Left, Keys.Left, Keys.Left}
            Key(k)
            lists.Add(pIndex)
        Next
        Raise(form.PictureBox2, "OnClick", EventArgs.Empty)
        lists.Add(pIndex)
        Raise(form.PictureBox1, "OnClick", EventArgs.Empty)
        lists.Add(pIndex)
        Assert.Equal({2, 0, 1, 0, 2, 1, 2, 1}, lists)
        Raise(form.PictureBox5, "OnClick", EventArgs.Empty)
        Assert.Equal(2, form.ListView1.SelectedIndices(0))
        Raise(form.PictureBox6, "OnClick", EventArgs.Empty)
        Assert.Equal(1, form.ListView1.SelectedIndices(0))
        ' Sliding moves the list in many steps and ends at Left 0 before Key returns.
        ani = True
        Dim moves As Integer = 0
        AddHandler form.ListView1.LocationChanged, Sub() moves += 1
        Key(Keys.Right)
        Assert.True(moves > 10)
        Assert.Equal(0, form.ListView1.Left)
    End Sub

    <Fact>
    Public Sub Network_TheUncFolderShowsAtTheRoot_AndCanBeBrowsed()
        ' At the root with no unc, no row among the first two has the network icon 16.
        Start("\")
        Tap(0)
        Assert.DoesNotContain(16, Icons().Take(2))
        form.Dispose()
        ' musik starts with \ on a temp path rooted at /, so this unc begins with two backslashes;
        ' the root lists it at row 1 with icon 16.
        Start("\", "\" & musik)
        Tap(0)
        Assert.Equal({"\" & musik, 16}, {Rows()(1), Icons()(1)})
        Tap(1)
        Assert.Equal({"..", "Unter", "a.mp3", "b.mp3", "c.mp3", "notes.txt"}, Rows())
        ' Through the network folder, row 2 plays a.mp3 as track 1 of 3.
        Tap(2)
        Assert.Equal({1, 3, "Playing"}, {pp, maxp, Player().status})
    End Sub

    <Fact>
    Public Sub Color_IsShownAtOnce_AndAfterARestart()
        Start()
        ' watcher fills in the Form6 that MenuItem12 opens and clicks OK.
        answer = Sub(d)
                     DirectCast(d, Form6).ComboBox1.SelectedItem = "Red"
                     DirectCast(d, Form6).ComboBox2.SelectedItem = "Navy"
                     DirectCast(d, Form6).Button1.PerformClick()
                 End Sub
        form.MenuItem12.PerformClick()
        Assert.Equal({Color.Red, Color.Navy, Color.Navy}, {form.ListView1.ForeColor, form.Label2.BackColor, form.BackColor})
        form.MenuItem1.PerformClick()
        Restart()
        Assert.Equal({Color.Red, Color.Navy}, {form.Label4.ForeColor, form.ListView1.BackColor})
    End Sub

    <Fact>
    Public Sub Font_IsShownAtOnce_AndAfterARestart()
        Start()
        ' A family with a regular style is chosen, so new Font in lesenfonts can build it.
        Dim name As String = FontFamily.Families.Last(Function(f) f.IsStyleAvailable(FontStyle.Regular)).Name
        answer = Sub(d)
                     DirectCast(d, Form7).ComboBox1.SelectedItem = name
                     DirectCast(d, Form7).NumericUpDown1.Value = 12
                     DirectCast(d, Form7).Button1.PerformClick()
                 End Sub
        form.MenuItem13.PerformClick()
        Assert.Equal({name, 12.0F}, {form.ListView1.Font.Name, form.ListView1.Font.Size})
        form.MenuItem1.PerformClick()
        Restart()
        Assert.Equal({name, 12.0F}, {form.ListView1.Font.Name, form.ListView1.Font.Size})
    End Sub

    <Fact>
    Public Sub Settings_TakeEffect_AndSurviveExit()
        Start("\")
        answer = Sub(d)
                     DirectCast(d, Form2).CheckBox1.Checked = True
                     DirectCast(d, Form2).NumericUpDown1.Value = 5
                     DirectCast(d, Form2).TextBox1.Text = "\" & musik
                     DirectCast(d, Form2).Button1.PerformClick()
                 End Sub
        form.MenuItem14.PerformClick()
        Tap(0)
        Assert.Equal("\" & musik, Rows()(1))
        form.MenuItem1.PerformClick()
        ' The values are cleared, so the restart must read them back from the files Exit wrote.
        ani = False : nex = 0 : unc = ""
        Restart()
        Assert.Equal({True, 5, "\" & musik}, {ani, nex, unc})
    End Sub

    <Fact>
    Public Sub Exit_SavesTheIni_ClosesThePlayer_AndTheNextStartLoadsTheLastFile()
        Start()
        Tap(0)
        Tap(3)
        form.MenuItem1.PerformClick()
        ' Exit writes the folder, the playing file kept in dropfile and the empty unc, writes
        ' Settings.ini, drops the player and disposes the form.
        Assert.Equal({musik, dropfile, ""}, File.ReadAllLines(apath() & "MP3 Player.ini"))
        Assert.True(File.Exists(apath() & "Settings.ini"))
        Assert.Null(Player())
        Assert.True(form.IsDisposed)
        ' pp is cleared; the restart restores it, loading b.mp3 as track 2 of 3 but stopped.
        pp = 0
        Restart()
        Assert.Equal({2, 3, "b.mp3", "Stopped"}, {pp, maxp, datei12(Player().URL), Player().status})
    End Sub

    <Fact>
    Public Sub Help_InfoEMailAndInternet()
        Start()
        form.MenuItem4.PerformClick()
        Assert.Contains("Info: Touch MP3 Player.Net 1.6", seen)
        ' An xdg-open of the test's own notes what the program asked the desktop to open.
        Dim bin As String = temp & "-bin"
        Directory.CreateDirectory(bin)
        ' This xdg-open, placed first on PATH, appends each address it gets to opened; oeffnen
        ' falls back to xdg-open where Process.Start can't open the address.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> " & Path.Combine(bin, "opened") & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        File.Delete(Path.Combine(bin, "opened"))
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        form.MenuItem5.PerformClick()
        form.MenuItem6.PerformClick()
        ' The script runs in its own process, so the test waits up to 5 s, and sorting ignores
        ' which process finished first.
        For i As Integer = 1 To 50
            If File.Exists(Path.Combine(bin, "opened")) AndAlso File.ReadAllLines(Path.Combine(bin, "opened")).Length = 2 Then Exit For
            Thread.Sleep(100)
        Next
        Assert.Equal({"http://www.example.com", "mailto:info@example.com"}, File.ReadAllLines(Path.Combine(bin, "opened")).OrderBy(Function(l) l))
    End Sub

    <Fact>
    Public Sub PathRules_TakeBothSeparators()
        ' A separator is added only when neither \ nor / ends the path.
        Assert.Equal({"\tmp\Musik" & Path.DirectorySeparatorChar, "\", "\tmp/"}, {dropVerz("\tmp\Musik"), dropVerz("\"), dropVerz("\tmp/")})
        ' For \\\tmp, the cut at the last separator leaves \\, which trims to empty, so the root \
        ' comes back.
        Assert.Equal({"\tmp\Musik", "\tmp", "\", "\"}, {verz10("\tmp\Musik/Unter"), verz10("\tmp\Musik\"), verz10("\tmp"), verz10("\\\tmp")})
        ' The extension is what follows the last dot of the file name, with its case kept; noext
        ' has no dot, though its folder name does.
        Assert.Equal({"Musik", "a.mp3", "MP3", ""}, {verz11("\tmp\Musik/"), datei12("\tmp\Musik/a.mp3"), datei3("\x\a.b.MP3"), datei3("\tmp.d/noext")})
    End Sub
End Class
