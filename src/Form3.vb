Public Class Form3

    ' naden2 = 0 znaci da nije naden Micro BIT
    ' naden2 = 1 znaci da je naden Micro BIT

    'x1, x2 , y1 i y2 su koordinate izmedu kojih se ''crta''

    Dim naden2 As Integer

    Dim sekunde As Integer
    Dim pro As String

    Dim otkucaja As Integer   ' Pracenje broja otkucaja
    Dim x1 As Integer
    Dim x2 As Integer
    Dim y1 As Integer
    Dim y2 As Integer

    Dim sve As String
    Dim cekaj As Integer

    Dim primljeno As String  'Podatak primljen sa serijskog porta ( 'D' ili 'n'), koristi se u timeru VrimeS

    Dim comPORT As String   'Naziv COM porta na kojem se nalazi micro:bit

    Dim myGraphics As Graphics  'Stvaranje grafickog okruzenja, na cijem ce se prozoru crtati objekti (linija,kvadar , slika....)

    Dim POKRENUTO As Integer    'Znaci da li je pokrenuto iscrtavanje ( 0 -nije, 1- jeste)
    Dim slika As Image
    Dim BPM As Integer

    Private Sub Form3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Funkcija Form3_Load izvrsava se nakon ucitavanja forme, na kojoj takoder vrsimo inicijalizaciju varijabli i grafickog prozora na kojem crtamo signal

        otkucaja = 0      ' Postavljanje pocetnog stanja svih varijabli 
        POKRENUTO = 0
        sekunde = 0
        BPM = 0
        tsec.Text = sekunde

        slika = My.Resources.beat30

        'Stvaranje grafickog okruzenja, na cijem ce se prozoru crtati objekti (linija,kvadar , slika....)

        myGraphics = Me.CreateGraphics()
        ' All drawing through myGraphics is limited to x 30 to 1030 and y 75 to 255.
        myGraphics.Clip = New Region(New Rectangle(30, 75, 1000, 180))



        txtOtk.Text = otkucaja
        naden2 = 0
        sekunde = 0
        cekaj = 0
        x1 = 30
        y1 = 200
        x2 = 35
        y2 = 200

        Dim allDevices() As String     'Deklaracija niza pod nazivom allDevices
        Dim search As System.Management.ManagementObjectSearcher
        Dim obj As System.Management.ManagementObject

        allDevices = IO.Ports.SerialPort.GetPortNames()     'Procedura , koja u niz allDevices ,slaze nazive com portova sa spojenih uredjaja ( Com1, Com2 ...)
        Try
            ' Matches any device whose name contains "(COM" followed by a digit; the mbed check
            ' below picks out the board.
            search = New System.Management.ManagementObjectSearcher("root\cimv2", "SELECT * FROM Win32_PnPEntity WHERE Name LIKE '%(COM[0-9]%'") ' Pretraga uređaja spojenih na COM portove

            For Each obj In search.Get()    'Sada tražimo dali postoji uređaj Mbed

                pro = obj("Name")               ' u pro upisujemo Ime uređaja koji je na portu ( COM3 je USB Serijski port ....)
                If pro.Contains("mbed") = True Then      ' Dali se u pro , nalazi riječ mbed ? Ako da , pronasli smo uređaj!
                    naden2 = 1
                    txt1.Text = "Uređaj je pronađen!"

                    ' Example: a 24-character name ending in "(COM11)" gives "COM11)" here and
                    ' "COM11" after the Remove below. A name of any other length leaves comPORT as
                    ' it was. If several devices match, the last one wins.
                    If pro.Length = 24 Then comPORT = pro.Substring(pro.Length() - 6) ' Ako com port ima 2 znamenke , npr  ( COM11)
                    If pro.Length = 23 Then comPORT = pro.Substring(pro.Length() - 5) ' Ako com port ima 1 znamenku , npr  ( COM9)

                    If pro.Length = 24 Or pro.Length = 23 Then comPORT = comPORT.Remove(comPORT.Length() - 1, 1) ' Uklanjanje zatvorene zagrade s kraja naziva porta

                End If
            Next
        Catch ex As System.Management.ManagementException
            MessageBox.Show("An error occurred while querying for WMI data: " & ex.Message)
        End Try
    End Sub


    Private Sub vrimeCrta_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vrimeCrta.Tick

        'Ova 'funkcija' se poziva nakon zadanog intervala ( definiran u timeru vrimeCrta)

        x2 = x2 + 10    'Pomak iscrtavanja je 10

        ' Crtaj Crveno, puna debljina 4
        Dim p As System.Drawing.Pen
        p = New System.Drawing.Pen(Brushes.Red, 4.0)

        ' x1 stays put between beats, so each tick draws the baseline from x1 out to the new x2.
        ' vrimeCrta has no Interval set, so it ticks at the Timer default of 100 ms.
        myGraphics.DrawLine(p, x1, y1, x2, y2)
        p.Dispose()

        'Kad crta dode do kraja, prozor se brise i crtanje pocinje ispocetka
        If x2 > 1000 Then
            myGraphics.Clear(Color.White)
            x2 = 30
            x1 = 30
        End If


    End Sub

    Private Sub gumb1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gumb1.Click

        'Postavljanje serijske komunikacije s micro:bitom na 115200 baud rate i pokretanje timera


        otkucaja = 0
        sekunde = 0
        tsec.Text = sekunde
        txtOtk.Text = otkucaja


        Try

            If naden2 = 1 Then

                ' POKRENUTO is never reset, so the trace is cleared only on the first start.
                If POKRENUTO = 0 Then
                    myGraphics.Clear(Color.White)
                    POKRENUTO = 1
                End If

                ' PortName cannot be changed while the port is open, so the port is closed first.
                seriski.Close()
                seriski.PortName = comPORT
                seriski.BaudRate = 115200
                seriski.DataBits = 8
                seriski.Parity = IO.Ports.Parity.None
                seriski.StopBits = IO.Ports.StopBits.One
                seriski.Handshake = IO.Ports.Handshake.None
                seriski.Encoding = System.Text.Encoding.Default
                seriski.ReadTimeout = 50000
                seriski.Open()

                VrimeS.Enabled = True
                TimerSekun.Enabled = True
                vrimeCrta.Enabled = True
                gumb1.Enabled = False

            Else

                MessageBox.Show("Uređaj nije pronađen ili upravljački program nije instaliran")
            End If
        Catch ex As Exception
            MessageBox.Show("Dogodila se greška, provjerite je li vaš micro:bit spojen sa računalom i kliknite na 'Ponovo provjeri'")
        End Try
    End Sub
    Sub prekid() ' Poziva se kad se sa serijskog porta primi podatak, tj. kod svakog otkucaja

        If CheckBox1.Checked = False Then

            My.Computer.Audio.Play(My.Resources.beep_06, AudioPlayMode.Background)
        End If
        ' Both ends jump 30 past the old x2, leaving a gap for the beat picture. With x2 = 100 and
        ' y2 = 200, the picture is drawn at (100, 83) and the trace resumes at 130.
        x1 = x2 + 30

        x2 = x2 + 30


        otkucaja = otkucaja + 1
        txtOtk.Text = otkucaja    ' Ispis broja otkucaja

        myGraphics.DrawImage(slika, x2 - 30, y2 - 117)

    End Sub

    Sub brisi()

        myGraphics.Clear(Color.WhiteSmoke)


    End Sub

    ''' <summary>
    ''' Returns "D" only when the text read equals sve, which this class never assigns; any other
    ''' read returns "n" and counts as a beat.
    ''' </summary>
    Public Function ReceiveSerialData() As String
        ' Under Mono, ReadExisting on an empty port waits up to ReadTimeout for data, which would
        ' hold up every timer; so the port is read only when something has arrived.
        Dim dolazno As String = If(seriski.BytesToRead > 0, seriski.ReadExisting(), "")
        If dolazno = sve Then
            Return "D"
        Else
            Return "n"
        End If
    End Function

    Private Sub VrimeS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VrimeS.Tick

        ' Timer koji kontrolira da li smo dobili podatak sa serijskog porta

        Try
            primljeno = ReceiveSerialData()     'ReceiveSerialData() prima podatak sa serijske, te vraca 'D' ili 'n'
        Catch ex As Exception
            ' The port fails when the board is unplugged: measuring stops as STANI stops it.
            gumb2_Click(sender, e)
            MessageBox.Show("Dogodila se greška, provjerite je li vaš micro:bit spojen sa računalom i kliknite na 'Ponovo provjeri'")
            Exit Sub
        End Try

        ' One tick records at most one beat, however much text arrived since the last read, so
        ' messages closer together than the 50 ms VrimeS interval count as one beat.
        If primljeno <> "D" Then  'Ako je primljen podatak, biljezi se otkucaj

            prekid()
        End If

    End Sub
    Private Sub Form3_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        myGraphics.Clear(Color.White)
        seriski.Close()

    End Sub

    Private Sub TimerSekun_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSekun.Tick
        'Svakih 1000 ms dodaj inkrement sekunde, ispisi vrijednosti
        sekunde = sekunde + 1
        tsec.Text = sekunde

        ' Both counters are Integer, so / gives a Double that is rounded when stored in BPM. For
        ' example, 7 beats in 5 s gives 7 / 5 * 60 = 84. sekunde is raised before this line, so
        ' the divisor is at least 1.
        BPM = otkucaja / sekunde * 60
        LabelBPM.Text = BPM
    End Sub

    Private Sub gumb2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gumb2.Click

        ' Zaustavlja crtanje i brojanje
        myGraphics.Clear(Color.White)
        vrimeCrta.Enabled = False
        VrimeS.Enabled = False
        TimerSekun.Enabled = False

        'Vrijednosti koordinata vracaju se na pocetne
        x1 = 30
        y1 = 200
        x2 = 30
        y2 = 200

        tsec.Text = sekunde
        txtOtk.Text = otkucaja


        If gumb1.Enabled = False Then gumb1.Enabled = True


    End Sub

    ' Ponovno trazenje micro:bit uredaja (naden2 = 1 ako je pronaden, inace 0)
    Private Sub Gumb3_Click(sender As System.Object, e As System.EventArgs) Handles Gumb3.Click

        naden2 = 0
        Dim allDevices() As String
        Dim search As System.Management.ManagementObjectSearcher
        Dim obj As System.Management.ManagementObject

        allDevices = IO.Ports.SerialPort.GetPortNames()

        Try
            search = New System.Management.ManagementObjectSearcher("root\cimv2", "SELECT * FROM Win32_PnPEntity WHERE Name LIKE '%(COM[0-9]%'")

            For Each obj In search.Get()
                pro = obj("Name")

                If pro.Contains("mbed") = True Then
                    naden2 = 1
                    txt1.Text = "Uređaj je pronađen"

                    If pro.Length = 24 Then comPORT = pro.Substring(pro.Length() - 6)
                    If pro.Length = 23 Then comPORT = pro.Substring(pro.Length() - 5)

                    If pro.Length = 24 Or pro.Length = 23 Then comPORT = comPORT.Remove(comPORT.Length() - 1, 1)

                End If
            Next

            If naden2 = 0 Then
                txt1.Text = "Uređaj nije pronađen ili" & Chr(13) & Chr(10) & "upravljački program " & Chr(13) & Chr(10) & "nije instaliran"
            End If
        Catch ex As System.Management.ManagementException
            MessageBox.Show("An error occurred while querying for WMI data: " & ex.Message)
        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MessageBox.Show("Instalirati ćete upravljački program za micro:Bit računalo. Priključite micro:Bit na računalo , instaliranje programa će se pokrenuti . Kliknite na instaliraj -> nastavi i na kraju na završi ")
        Try
            'Pokretanje instalacije upravljackog programa
            System.Diagnostics.Process.Start("mbedWinSerial_16466.exe")
        Catch ex As Exception
            MessageBox.Show("Instalacija upravljačkog programa nije pokrenuta: " & ex.Message)
        End Try

    End Sub
End Class
