Imports System.IO

''' <summary>
''' The program's shared state and helpers, used by Form1 and its dialogs.
''' </summary>
Module Module1

    Public app As String, exe As String, ver As String
    ' While True, each title plays for 10 seconds only (Timer1_Tick).
    Public Share As Boolean
    ' 0 German, 1 English.
    Public Sprache As Integer
    ' The list shown: 0 browser, 1 player, 2 sound and power.
    Public pIndex As Integer
    Public Power As Boolean
    Public fx1 As Form
    Public l1 As Label, l2 As Label, l3 As Label, l4 As Label
    Public lx1 As ListView
    Public Pfad As String, targetDirectory As String, dropfile As String, unc As String
    Public verz As String, olddir As String, lastdir As String, Geraet As String
    Public playlist() As String
    Public pp As Integer, maxp As Integer
    Public zufall As Boolean
    ' Settings: ani slides the lists, nex is the seconds before a track's end to start the next.
    Public ani As Boolean
    Public nex As Integer
    Public startfolder() As String
    Public maxx As Integer
    Public Dateien() As String

    ' The path helpers take "\" and "/" alike, since Mono joins the names it returns with "/".
    Private ReadOnly trenner() As Char = {"\"c, "/"c}

    ''' <summary>The program's folder, with its trailing separator.</summary>
    Function apath() As String
        Return dropVerz(AppDomain.CurrentDomain.BaseDirectory)
    End Function

    ''' <summary>The folder with a trailing separator.</summary>
    Function dropVerz(ByVal pfadx As String) As String
        If pfadx.EndsWith("\") Or pfadx.EndsWith("/") Then Return pfadx
        Return pfadx & Path.DirectorySeparatorChar
    End Function

    ''' <summary>The parent folder; "\" above the top folders.</summary>
    Function verz10(ByVal pfadx As String) As String
        pfadx = pfadx.TrimEnd(trenner)
        Dim oben As String = Left(pfadx, Math.Max(pfadx.LastIndexOfAny(trenner), 0)).TrimEnd(trenner)
        If oben = "" Then Return "\"
        Return oben
    End Function

    ''' <summary>The last name of a path.</summary>
    Function verz11(ByVal pfadx As String) As String
        Return datei12(pfadx.TrimEnd(trenner))
    End Function

    ''' <summary>The file name of a path.</summary>
    Function datei12(ByVal pfadx As String) As String
        Return Mid(pfadx, pfadx.LastIndexOfAny(trenner) + 2)
    End Function

    ''' <summary>The extension without the dot.</summary>
    Function datei3(ByVal pfadx As String) As String
        Dim name As String = datei12(pfadx)
        If InStr(name, ".") = 0 Then Return ""
        Return Mid(name, InStrRev(name, ".") + 1)
    End Function

    ''' <summary>True when the folder is a drive of its own: a mounted volume or storage card.</summary>
    Function DriveExist(ByVal ordner As String) As Boolean
        Dim name As String = Replace(ordner, "\", "/").Trim("/"c)
        For Each d As DriveInfo In DriveInfo.GetDrives()
            If d.Name.Trim("/"c) = name Then Return True
        Next
        Return False
    End Function

    ''' <summary>11 shows the wait cursor, 0 the normal one.</summary>
    Sub mouse(ByVal n As Integer)
        If n = 11 Then Cursor.Current = Cursors.WaitCursor Else Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>True on a display of twice the designer's 96 dpi.</summary>
    Function vga() As Boolean
        Dim g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
        vga = g.DpiX >= 192
        g.Dispose()
    End Function

    Sub readSprache()
        If Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "de" Then Sprache = 0 Else Sprache = 1
    End Sub

    Sub lesen2()
        ' Defaults stand when "Settings.ini" is missing or short.
        On Error Resume Next
        ani = False
        nex = 2
        Dim FileIn As StreamReader = File.OpenText(apath() & "Settings.ini")
        ani = CBool(FileIn.ReadLine())
        nex = CInt(FileIn.ReadLine())
        FileIn.Close()
    End Sub

    Sub speichern2()
        On Error Resume Next
        Dim FileOut As StreamWriter = File.CreateText(apath() & "Settings.ini")
        FileOut.WriteLine(ani)
        FileOut.WriteLine(nex)
        FileOut.Close()
    End Sub

    ''' <summary>Text and background colour from "Color.ini" (Form6); the designer's stay without it.</summary>
    Sub lesencolor()
        On Error Resume Next
        If File.Exists(apath() & "Color.ini") = False Then Exit Sub
        Dim FileIn As StreamReader = File.OpenText(apath() & "Color.ini")
        Dim vorne As Color = Color.FromName(FileIn.ReadLine())
        Dim hinten As Color = Color.FromName(FileIn.ReadLine())
        FileIn.Close()
        For Each c As Control In New Control() {fx1, l1, l2, l3, l4, lx1}
            c.ForeColor = vorne
            c.BackColor = hinten
        Next
    End Sub

    ''' <summary>The list's font from "Font.ini" (Form7).</summary>
    Sub lesenfonts()
        On Error Resume Next
        If File.Exists(apath() & "Font.ini") = False Then Exit Sub
        Dim FileIn As StreamReader = File.OpenText(apath() & "Font.ini")
        lx1.Font = New Font(FileIn.ReadLine(), CSng(FileIn.ReadLine()))
        FileIn.Close()
    End Sub

    Sub msgShare()
        If Share = False Then Exit Sub
        If Sprache = 0 Then
            MessageBox.Show("Diese Shareware-Version spielt von jedem Titel 10 Sekunden.", app)
        Else
            MessageBox.Show("This shareware version plays 10 seconds of each title.", app)
        End If
    End Sub

    Sub Programminfo()
        MessageBox.Show(app & " " & ver, "Info")
    End Sub

    ' The maker's addresses are not known: these are placeholders.
    Sub mailTorvirel()
        oeffnen("mailto:info@example.com")
    End Sub

    Sub wwwTorvirel()
        oeffnen("http://www.example.com")
    End Sub

    ''' <summary>Hands an address to the system's handler; where Mono can't, xdg-open takes it.</summary>
    Private Sub oeffnen(ByVal adresse As String)
        On Error Resume Next
        Process.Start(adresse)
        If Err.Number <> 0 Then Process.Start("xdg-open", adresse)
    End Sub

    Sub VideoOff_On(ByVal nr As Integer, ByVal ein As Boolean)
        Device.PocketPC.Display(nr, ein)
    End Sub

    Sub PowerOff()
        Device.PocketPC.PowerOff()
    End Sub
End Module
