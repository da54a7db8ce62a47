' Plays a video in a media player control and builds SRT subtitle text as the user presses one
' button at each cue's start and end, then saves that text to a file. Playback position is
' estimated from wall-clock ticks rather than read from the player. Three fields carry that clock
' between handlers: the marking phase, the tick when playback last started, and the playback time
' banked before it. Loading a video resets them. The picture box is hidden once playback first
' starts, and marking is refused until then.
Imports System.IO
Imports System.Text
Imports Microsoft.Win32
Public Class Form1

    ''' <summary>
    ''' Tick count taken when playback last entered the playing state, or when Add Sub paused it;
    ''' Now minus this is the time played since.
    ''' </summary>
    Private playStart As Long
    ''' <summary>
    ''' Marking phase: 0 means paused after an end mark and the next press resumes, 1 means the next
    ''' press writes a start time, 2 means it writes an end time.
    ''' </summary>
    Private ilk As Integer = 1
    Private ilk2 As Boolean = False
    ''' <summary>
    ''' Number of the last cue written; reset to 0 on load, so the first cue is 1.
    ''' </summary>
    Private subtitleIndex As Integer
    ''' <summary>
    ''' Playback ticks banked before playStart, so the position is gecen plus Now minus playStart.
    ''' </summary>
    Private gecen As Long
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Form1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The registry value is named by the lowercased executable file name, so it applies to
        ' this program only.
        Dim progexe As String = LCase(System.IO.Path.GetFileName(Application.ExecutablePath))
        ' CreateSubKey makes the key if absent, so the writable OpenSubKey below finds it.
        Dim MainKeyWrite As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION")
        Dim MainKeyTest As Object = MainKeyWrite.GetValue(progexe)
        MainKeyWrite.Close()
        ' An existing value is left unchanged.
        If MainKeyTest Is Nothing Then
            Dim MainKey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION", True)
            MainKey.SetValue(progexe, 9999, RegistryValueKind.DWord)
            MainKey.Close()
        End If
        browser.Navigate("http://homepage.example")
    End Sub
  
    Private Sub Player_Enter(sender As Object, e As System.EventArgs) Handles Player.Enter
    End Sub

    Private Sub Player_PlayStateChange(sender As Object, e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles Player.PlayStateChange
        ' Stopped, buffering and other non-playing states leave the clock untouched.
        If Player.playState <> WMPLib.WMPPlayState.wmppsPlaying Then
            ' A pause, from Add Sub or the player's own controls, banks the playback so far.
            If Player.playState = WMPLib.WMPPlayState.wmppsPaused Then
                gecen = gecen + DateTime.Now.Ticks - playStart
                playStart = DateTime.Now.Ticks
            End If
        Else
            ' Hiding the picture box tells Add Sub that playback has started.
            PictureBox1.Visible = False
            ' The clock restarts every time playback enters the playing state, including a resume
            ' started from the player's own controls, after which Add Sub marks the next start.
            playStart = DateTime.Now.Ticks
            ' A resume from the player's own controls after an end mark puts marking back at the
            ' start phase, so the next press opens a cue instead of calling play.
            If ilk = 0 Then ilk = 1
        End If

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        If PictureBox1.Visible = True Then
            MsgBox("There is no running process", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim startTime As DateTime
        Dim subtitleTicks As Long
       
        startTime = DateTime.Now()
        ' For example, with gecen 0 and a press 2.5 s after play, this is 25,000,000 ticks,
        ' written as 00:00:02,500.
        subtitleTicks = startTime.Ticks - playStart + gecen


        If ilk = 0 Then
            Player.Ctlcontrols.play()
            ilk = 1
            Exit Sub
        ElseIf ilk = 1 Then
            subtitleIndex = subtitleIndex + 1
            RichTextBox1.AppendText(Environment.NewLine)
            RichTextBox1.AppendText(subtitleIndex & Environment.NewLine)
            ' A DateTime built from ticks counts from year 1, and HH shows only the hour of the
            ' day, so positions of 24 hours or more wrap around.
            RichTextBox1.AppendText(New DateTime(subtitleTicks).ToString("HH:mm:ss,fff") & " --> ")
            ilk = 2
            Exit Sub

        ElseIf ilk = 2 Then
            ' The end time completes the arrow line, and the blank line appended below separates
            ' cues in SRT form.
            RichTextBox1.AppendText(New DateTime(subtitleTicks).ToString("HH:mm:ss,fff") & Environment.NewLine)
            Player.Ctlcontrols.pause()
            ' This takes a fresh Now rather than startTime, so the banked time slightly exceeds
            ' the end time just written. The pause has banked it already unless its event comes
            ' later, so the clock restarts here too and the time is not banked twice.
            gecen = gecen + Date.Now.Ticks - playStart
            playStart = Date.Now.Ticks
            ilk = 0
            RichTextBox1.AppendText(Environment.NewLine)
            Exit Sub

        End If

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If TextBox1.Text = "" Then
            MsgBox("Add a video please", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If (RichTextBox1.Text <> "") Then
            Dim result As Integer
            result = MsgBox("You have unsaved text. It will be clear. Do you want to keep going?", MsgBoxStyle.YesNo)
            If result <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If
        RichTextBox1.Text = ""
        gecen = 0
        subtitleIndex = 0
        ilk = 1
        ' Setting the URL loads the video, and the clock starts when the playing event fires.
        Player.URL = TextBox1.Text

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ofd.Filter = "Video Files|*.avi;*.mp4;*.mpg;*.3gp;*.asf;*.wmv;*.asx;*.swf;|Tümü (*.*)|*.*"
        ofd.ShowDialog()
        TextBox1.Text = ofd.FileName


    End Sub

    Private Sub ofd_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ofd.FileOk

    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' Stopped is not paused, so the banked time is not updated here.
        Player.Ctlcontrols.stop()
    End Sub

    Private Sub HazırlayanToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HazırlayanToolStripMenuItem.Click
        MsgBox("Jordan Lee", MsgBoxStyle.Information)
    End Sub

    Private Sub ÇıkışToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ÇıkışToolStripMenuItem.Click
        End
    End Sub

    Private Sub AnaSayfaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnaSayfaToolStripMenuItem.Click
        Process.Start("http://homepage.example")

    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        SaveFileDialog1.Filter = "Srt Dosya | *.srt"
        Dim fs As FileStream
        Dim sr As StreamWriter
        ' The suggested save name is the base name of the file last chosen in the open dialog.
        Dim dosyaismi As String = System.IO.Path.GetFileNameWithoutExtension(ofd.FileName)
        SaveFileDialog1.FileName = dosyaismi
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        If SaveFileDialog1.FileName = "" Then
            Exit Sub
        End If
        If RichTextBox1.Text = "" Then
            Exit Sub
        End If
        ' FileMode.Create overwrites an existing file, and each text box line is written with a
        ' CRLF ending.
        fs = New FileStream(SaveFileDialog1.FileName, FileMode.Create)
        sr = New StreamWriter(fs, Encoding.GetEncoding(28599))
        For Each s As String In RichTextBox1.Lines()
            sr.Write(s + vbCrLf)
        Next
        sr.Close()
    End Sub
End Class
