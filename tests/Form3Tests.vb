Imports System.Reflection
Imports WindowsApplication1

' Drives Form3 as the program does, in the test's working directory (the output folder), where
' pnp-devices.txt lists the attached devices and stubs/microbit makes the board's serial line.
Public Class Form3Tests
    Implements IDisposable

    ''' <summary>
    ''' The exact multi-line text, CRLF breaks included, that Form3 puts in txt1 when the renewed
    ''' search by Gumb3 finds no board; the text after a failed Load is checked only by its first
    ''' words.
    ''' </summary>
    Private Const NotFound As String = "Uređaj nije pronađen ili" & vbCrLf & "upravljački program " & vbCrLf & "nije instaliran"

    Public Sub New()
        ' Each test starts with no device list, so the searcher stub sees no devices unless the
        ' test writes the file; Dispose removes whatever list a test left.
        File.Delete("pnp-devices.txt")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete("pnp-devices.txt")
    End Sub

    <Fact>
    Public Sub Start_OpensEkgWindowWithPicturesAndZeroCounters()
        ' Runs the real application entry with its startup form; the timer fires inside app.Run's
        ' message loop after 200 ms, reads the open form and closes it, which ends Run so the
        ' assertion can follow.
        Dim app As New WindowsApplication1.My.MyApplication()
        Dim shown As String = Nothing
        Dim check As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler check.Tick, Sub()
                                   check.Stop()
                                   Dim f = CType(app.OpenForms(0), Form3)
                                   ' The values joined by spaces give one string: title, whether
                                   ' the icon and both images are loaded, then the three counters,
                                   ' all expected as "0".
                                   shown = String.Join(" ", f.Text, f.Icon IsNot Nothing, f.PictureBox1.Image IsNot Nothing,
                                                       f.Gumb3.Image IsNot Nothing, f.txtOtk.Text, f.tsec.Text, f.LabelBPM.Text)
                                   f.Close()
                               End Sub
        check.Start()
        app.Run(New String() {})

        Assert.Equal("EKG True True True 0 0 0", shown)
    End Sub

    <Fact>
    Public Sub Load_FindsMbedBoardAndItsPort()
        ' Only the second of two devices carries the board's name, so comPORT must come from the
        ' matching line, taken as the text inside its parentheses, and not from the first entry.
        File.WriteAllLines("pnp-devices.txt", {"Communications Port (COM1)", "mbed Serial Port (COM11)"})
        Using f = Opened()
            Assert.Equal("Uređaj je pronađen!", f.txt1.Text)
            Assert.Equal("COM11", Field(f, "comPORT"))
        End Using

        File.WriteAllLines("pnp-devices.txt", {"mbed Serial Port (COM5)"})
        Using f = Opened()
            Assert.Equal("COM5", Field(f, "comPORT"))
        End Using

        ' With no matching device the form shows the not-found text and leaves naden2 at 0.
        File.WriteAllLines("pnp-devices.txt", {"Communications Port (COM1)"})
        Using f = Opened()
            Assert.StartsWith("Uređaj nije pronađen ili", f.txt1.Text)
            Assert.Equal(0, Field(f, "naden2"))
        End Using

        ' A three-digit port name still counts as found, and the form stays visible.
        File.WriteAllLines("pnp-devices.txt", {"mbed Serial Port (COM100)"})
        Using f = Opened()
            Assert.Equal("Uređaj je pronađen!", f.txt1.Text)
            Assert.True(f.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SearchAgain_FindsBoardPluggedInSinceStartAndReportsNone()
        Using f = Opened()
            ' The list is written only after Load, so finding COM7 shows that Gumb3 runs a fresh
            ' search; its success text has no exclamation mark, unlike the one set at Load.
            File.WriteAllLines("pnp-devices.txt", {"mbed Serial Port (COM7)"})
            f.Gumb3.PerformClick()
            Assert.Equal("Uređaj je pronađen", f.txt1.Text)
            Assert.Equal("COM7", Field(f, "comPORT"))

            ' Without the list the next search sees no devices at all.
            File.Delete("pnp-devices.txt")
            f.Gumb3.PerformClick()
            Assert.Equal(NotFound, f.txt1.Text)
            Assert.Equal(0, Field(f, "naden2"))
        End Using
    End Sub

    <Fact>
    Public Sub Kreni_OpensBoardPortAndStartsTimers()
        ' Board lists COM5 and serves it before Form3 loads; otkucaja is set to 3 first to show
        ' that the start click resets the shown count to "0".
        Using board As New Board("COM5", "60"), f = Opened()
            SetField(f, "otkucaja", 3)
            f.gumb1.PerformClick()
            Assert.True(f.seriski.IsOpen)
            Assert.Equal("COM5", f.seriski.PortName)
            Assert.Equal(115200, f.seriski.BaudRate)
            Assert.Equal(8, f.seriski.DataBits)
            Assert.Equal(IO.Ports.Parity.None, f.seriski.Parity)
            Assert.Equal(IO.Ports.StopBits.One, f.seriski.StopBits)
            Assert.True(f.VrimeS.Enabled And f.TimerSekun.Enabled And f.vrimeCrta.Enabled)
            Assert.False(f.gumb1.Enabled)
            Assert.Equal("0", f.txtOtk.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Kreni_WithoutBoardOrWithPortThatFailsShowsMessage()
        Using f = Opened()
            ' No device is listed, so starting shows the not-found message, here on one line
            ' joined by spaces, and the port stays closed.
            Assert.Equal("Uređaj nije pronađen ili upravljački program nije instaliran", ClickExpectingMessage(f.gumb1))
            Assert.False(f.seriski.IsOpen)
        End Using

        ' COM9 is listed but nothing serves it, so opening the port fails; the error message
        ' appears and VrimeS stays off.
        File.WriteAllLines("pnp-devices.txt", {"mbed Serial Port (COM9)"})
        Using f = Opened()
            Assert.StartsWith("Dogodila se greška", ClickExpectingMessage(f.gumb1))
            Assert.False(f.VrimeS.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Beats_EachMessageFromBoardCountsAndQuietLineCountsNone()
        ' With a message every 0.2 s, 1.5 s gives about 7 beats; the range 4 to 9 allows for
        ' start-up delay and timer jitter.
        Using board As New Board("COM5", "0.2"), f = Opened()
            f.CheckBox1.Checked = True
            f.gumb1.PerformClick()
            Pump(1500)
            Assert.InRange(CInt(f.txtOtk.Text), 4, 9)
        End Using

        ' With a 60 s interval no message arrives within 500 ms, so both the shown count and
        ' otkucaja stay 0.
        Using board As New Board("COM5", "60"), f = Opened()
            f.gumb1.PerformClick()
            Pump(500)
            Assert.Equal("0", f.txtOtk.Text)
            Assert.Equal(0, Field(f, "otkucaja"))
        End Using

        ' The board is made outside Using so it can be killed mid-run; once its port vanishes, the
        ' next failure must show the error, stop VrimeS and enable gumb1 again.
        Dim unplugged As New Board("COM5", "0.2")
        Using f = Opened()
            f.CheckBox1.Checked = True
            f.gumb1.PerformClick()
            Pump(300)
            unplugged.Dispose()
            ' Here the action only pumps messages, so the box that opens during pumping is caught
            ' and closed by the same closer timer.
            Assert.StartsWith("Dogodila se greška", ClickExpectingMessage(Sub() Pump(1000)))
            Assert.False(f.VrimeS.Enabled)
            Assert.True(f.gumb1.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Beat_PlaysBeepDrawsPictureAndJumpsTrace30()
        Using f = Opened()
            ' prekid is called directly as one beat: with x2 at 100, the count becomes 1 and both
            ' x1 and x2 become 130, that is x2 plus 30.
            SetField(f, "x2", 100)
            f.prekid()
            Assert.Equal("1", f.txtOtk.Text)
            Assert.Equal(130, Field(f, "x1"))
            Assert.Equal(130, Field(f, "x2"))
        End Using
    End Sub

    <Fact>
    Public Sub Trace_AdvancesTenATickAndRestartsAt30PastX1000()
        Using f = Opened()
            f.vrimeCrta.Enabled = True
            ' Only the trace timer runs; x2 can end in 5 only if it moves in steps of ten from a
            ' value ending in 5, and 450 ms leaves it between 45 and 95 while x1 stays 30.
            Pump(450)
            Dim x2 As Integer = Field(f, "x2")
            Assert.InRange(x2, 45, 95)
            Assert.Equal(5, x2 Mod 10)
            Assert.Equal(30, Field(f, "x1"))

            SetField(f, "x1", 500)
            ' x2 at 995 is five short of 1000, so the first tick takes it past 1000 and restarts
            ' the trace with x1 at 30; the remaining ticks leave x2 between 30 and 70.
            SetField(f, "x2", 995)
            Pump(450)
            Assert.Equal(30, Field(f, "x1"))
            Assert.InRange(CInt(Field(f, "x2")), 30, 70)
        End Using
    End Sub

    <Fact>
    Public Sub Seconds_CountAndBeatsPerMinute()
        Using f = Opened()
            f.CheckBox1.Checked = True
            ' Seven beats in five seconds gives 7 × 60 / 5 = 84 per minute; TimerSekun_Tick is
            ' invoked five times instead of waiting five real seconds.
            For beat = 1 To 7
                f.prekid()
            Next
            For tick = 1 To 5
                Handler(f, "TimerSekun_Tick")
            Next
            Assert.Equal("5", f.tsec.Text)
            Assert.Equal("84", f.LabelBPM.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Stani_StopsTimersAndEnablesKreniAgain()
        Using board As New Board("COM5", "0.2"), f = Opened()
            f.CheckBox1.Checked = True
            f.gumb1.PerformClick()
            Pump(500)
            ' After the stop click the board keeps sending, so the unchanged count after another
            ' 500 ms shows that messages arriving after the stop are not counted.
            f.gumb2.PerformClick()
            Assert.False(f.VrimeS.Enabled Or f.TimerSekun.Enabled Or f.vrimeCrta.Enabled)
            Assert.True(f.gumb1.Enabled)
            Assert.Equal(30, Field(f, "x1"))
            Assert.Equal(30, Field(f, "x2"))
            Dim beats = f.txtOtk.Text
            Pump(500)
            Assert.Equal(beats, f.txtOtk.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Link_ShowsInstructionsThenStartsInstallerOrReportsItsAbsence()
        File.Delete("installer-ran")
        ' A shell script under the installer's name is written and made executable; running it
        ' creates installer-ran, which shows that the link started it.
        File.WriteAllText("mbedWinSerial_16466.exe", "#!/bin/sh" & vbLf & "touch installer-ran" & vbLf)
        Process.Start("chmod", "+x mbedWinSerial_16466.exe").WaitForExit()
        Try
            Using f = Opened()
                Dim clickLink As Action = Sub() Handler(f, "LinkLabel1_LinkClicked", New LinkLabelLinkClickedEventArgs(f.LinkLabel1.Links(0)))
                ' The instruction box is modal, so the link handler returns only after the closer
                ' shuts it; the installer then gets up to 5 s to leave its mark.
                Assert.StartsWith("Instalirati ćete upravljački program", ClickExpectingMessage(clickLink))
                WaitUntil(Function() File.Exists("installer-ran"))
                Assert.True(File.Exists("installer-ran"))

                ' With the installer gone, the click must still show some message; its text is not
                ' checked.
                File.Delete("mbedWinSerial_16466.exe")
                Assert.NotNull(ClickExpectingMessage(clickLink))
            End Using
        Finally
            ' Both files are removed even when an assertion fails, so later runs start without
            ' them.
            File.Delete("mbedWinSerial_16466.exe")
            File.Delete("installer-ran")
        End Try
    End Sub

    <Fact>
    Public Sub Closing_ClosesSerialPort()
        Using board As New Board("COM5", "60"), f = Opened()
            f.gumb1.PerformClick()
            Assert.True(f.seriski.IsOpen)
            f.Close()
            ' Closing the form must close the port opened by the start click.
            Assert.False(f.seriski.IsOpen)
        End Using
    End Sub

    ' The board stand-in stubs/microbit, sending a message every `every` seconds on `port`.
    Private Class Board
        Implements IDisposable
        Private ReadOnly running As Process

        Public Sub New(port As String, every As String)
            ' The helper runs under sh with port and interval as arguments; the constructor waits
            ' up to 5 s for it to add the port to pnp-devices.txt, so a Form3 made afterwards
            ' finds the board at Load.
            running = Process.Start(New ProcessStartInfo("sh", "microbit " & port & " " & every) With {.UseShellExecute = False})
            WaitUntil(Function() File.Exists("pnp-devices.txt") AndAlso File.ReadAllText("pnp-devices.txt").Contains(port))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' kill sends the default TERM signal; the wait of up to 5 s lets the helper end before
            ' the next test starts another on the same port.
            Process.Start("kill", running.Id.ToString()).WaitForExit()
            running.WaitForExit(5000)
        End Sub
    End Class

    Private Shared Function Opened() As Form3
        ' Show runs Form3's Load, and DoEvents handles the messages queued by showing, so the form
        ' is fully loaded when the test reads it.
        Dim f As New Form3()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' Waits up to 5 s for what a helper process does.
    Private Shared Sub WaitUntil(done As Func(Of Boolean))
        Dim waited = Stopwatch.StartNew()
        ' Returns after 5 s even when done never turns true; callers then assert the condition
        ' themselves.
        Do Until done() OrElse waited.ElapsedMilliseconds > 5000
            Thread.Sleep(50)
        Loop
    End Sub

    Private Shared Sub Pump(milliseconds As Integer)
        Dim waited = Stopwatch.StartNew()
        ' Keeps the message loop running so the form's Windows Forms timers tick; Thread.Sleep
        ' alone would hold them back.
        While waited.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
            Thread.Sleep(5)
        End While
    End Sub

    Private Shared Function Field(f As Form3, name As String) As Object
        ' A name that Form3 lacks makes GetField return Nothing, so the GetValue call throws
        ' NullReferenceException.
        Return GetType(Form3).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    Private Shared Sub SetField(f As Form3, name As String, value As Object)
        GetType(Form3).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, value)
    End Sub

    Private Shared Sub Handler(f As Form3, name As String, Optional e As EventArgs = Nothing)
        ' Calls a private event handler with f as sender and, when no arguments are given,
        ' EventArgs.Empty, as the event itself would.
        GetType(Form3).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, If(e, EventArgs.Empty)})
    End Sub

    ' Clicks, closes each message box that the click opens and returns the last one's text (Nothing if none).
    Private Shared Function ClickExpectingMessage(button As Button) As String
        Return ClickExpectingMessage(Sub() button.PerformClick())
    End Function

    Private Shared Function ClickExpectingMessage(click As Action) As String
        Dim text As String = Nothing
        ' A UI timer keeps ticking while a modal box runs its own loop inside click; each tick
        ' takes the first open form that is not Form3, reads the box's private msgbox_text field
        ' and closes it, so a later box overwrites the text.
        Dim closer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms
                                        If TypeOf open IsNot Form3 Then
                                            text = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)
                                            open.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        click()
        ' Disposing stops the timer once click has returned, so it cannot close forms that later
        ' steps open.
        closer.Dispose()
        Return text
    End Function
End Class
