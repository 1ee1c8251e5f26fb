''' <summary>
''' Window for configuring and watching a bus device over a serial port. After the user picks a port
''' and an address and connects, a background polling thread (UeberwachungDoWork) keeps sending
''' alarm and measurement requests through BMS.Senden and stores the filtered answers in shared
''' string fields. After each cycle it starts a short-lived thread running UpdateGUI, which shows
''' those fields on the UI thread. Every handler that reads or writes the device first clears
''' monitoring, then waits for the poller to set thrdAbort, or aborts the poller after about 100 ms
''' if it is sleeping, then talks to the bus and finally calls Thread_starten to resume polling. The
''' properties Verbunden, verbindungUnterbrochen and warnung turn state changes into enabling,
''' disabling or colouring of controls.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Polling thread. Thread_starten replaces it with a new Thread object each time, and the stop
    ''' loops read its ThreadState.
    ''' </summary>
    Dim thrd As System.Threading.Thread
    ''' <summary>
    ''' Display thread. A new one is created on every poll cycle, and only the most recent one is
    ''' referenced here.
    ''' </summary>
    Dim thrd2 As System.Threading.Thread
    ''' <summary>
    ''' Filled in btn_Verbinden_Click by implicit conversion of cb_Adresse.Text to Byte; text that
    ''' is not a number from 0 to 255 makes that conversion throw.
    ''' </summary>
    Public Adresse As Byte                              'Adresse der Bussteilnehmer

    ''' <summary>
    ''' Backing field of verbindungUnterbrochen. Writes go through the property so that the input
    ''' groups follow the value.
    ''' </summary>
    Public verbindungUnterbrochen1 As Boolean           'Hilfsvariable für FAIL SAVE
    ''' <summary>
    ''' The setter is called from the polling thread on every cycle, so each change is marshalled to
    ''' the UI thread with Me.Invoke, which blocks the poller until it has run. Unlike Verbunden, it
    ''' leaves GroupBox4 and GroupBox6 untouched.
    ''' </summary>
    Public Property verbindungUnterbrochen As Boolean   'Zum Entkoppeln vom Thread - jeder Zugriff auf den BUS geht über Senden(Befehl)
        Get
            Return verbindungUnterbrochen1
        End Get
        Set(ByVal value As Boolean)
            verbindungUnterbrochen1 = value
            ' Reads back the property that was just assigned, so this tests the new value.
            If verbindungUnterbrochen = False Then
                Me.Invoke(New MethodInvoker(Sub() GroupBox2.Enabled = True))   'Eingabegruppen 2, 3, 5 und 7 aktivieren/freigeben
                Me.Invoke(New MethodInvoker(Sub() GroupBox3.Enabled = True))
                Me.Invoke(New MethodInvoker(Sub() GroupBox5.Enabled = True))
                Me.Invoke(New MethodInvoker(Sub() GroupBox7.Enabled = True))
            ElseIf verbindungUnterbrochen = True Then       'BUS wurde getrennt oder Quittung nicht erhalten - Eingabegruppen 2, 3, 5 und 7 sperren
                Me.Invoke(New MethodInvoker(Sub() GroupBox2.Enabled = False))
                Me.Invoke(New MethodInvoker(Sub() GroupBox3.Enabled = False))
                Me.Invoke(New MethodInvoker(Sub() GroupBox5.Enabled = False))
                Me.Invoke(New MethodInvoker(Sub() GroupBox7.Enabled = False))
            End If
        End Set
    End Property


    ''' <summary>
    ''' Backing field of warnung.
    ''' </summary>
    Public warnung1 As Boolean = False
    ''' <summary>
    ''' The setter touches ToolStripStatusLabel1 directly without Invoke. It is only assigned in
    ''' UpdateGUI, which runs on the UI thread. Setting True changes only the back colour and keeps
    ''' the previous fore colour; both branches apply a 12-point bold font.
    ''' </summary>
    Public Property warnung As Boolean
        Get
            Return warnung1
        End Get
        Set(ByVal value As Boolean)
            warnung1 = value
            If warnung = False Then
                ToolStripStatusLabel1.BackColor = Color.LawnGreen
                ToolStripStatusLabel1.ForeColor = Color.Black
                ToolStripStatusLabel1.Font = New Font(ToolStripStatusLabel1.Font.Name, 12, FontStyle.Bold)
            ElseIf warnung = True Then
                ToolStripStatusLabel1.BackColor = Color.OrangeRed
                ToolStripStatusLabel1.Font = New Font(ToolStripStatusLabel1.Font.Name, 12, FontStyle.Bold)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Backing field of Verbunden.
    ''' </summary>
    Public Verbunden1 As Boolean = False
    ''' <summary>
    ''' Assigned only on the UI thread (Form1_Load and the connect and disconnect handlers). True
    ''' enables all six groups, locks port and address selection, extends the title and starts
    ''' polling. False reverses the controls but does not stop polling itself; btn_Trennen_Click
    ''' clears monitoring before it assigns False.
    ''' </summary>
    Public Property Verbunden As Boolean
        Get
            Return Verbunden1
        End Get
        Set(ByVal value As Boolean)
            Verbunden1 = value
            If Verbunden = False Then


                GroupBox2.Enabled = False               'Eingabefelder der Verbindung werden gesperrt
                GroupBox3.Enabled = False
                GroupBox4.Enabled = False
                GroupBox5.Enabled = False
                GroupBox6.Enabled = False
                GroupBox7.Enabled = False


                btn_Verbinden.Enabled = True
                btn_Trennen.Enabled = False
                cb_Adresse.Enabled = True
                cb_COMPort.Enabled = True

            ElseIf Verbunden = True Then

                GroupBox2.Enabled = True                'Eingabeframes werden für die Anwahl Frei gegegeben
                GroupBox3.Enabled = True
                GroupBox4.Enabled = True
                GroupBox5.Enabled = True
                GroupBox6.Enabled = True
                GroupBox7.Enabled = True

                btn_Verbinden.Enabled = False           'Anzeigefelder werden gesperrt
                btn_Trennen.Enabled = True
                cb_Adresse.Enabled = False
                cb_COMPort.Enabled = False

                ' Each True assignment appends again to the current title; btn_Trennen_Click
                ' resets the title to fixed text after a disconnect.
                Me.Text = Me.Text & " - verbunden mit " & BMS.devName & BMS.devVersion
                ' Polling starts only after the input groups are already enabled.
                Thread_starten()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Loop condition of UeberwachungDoWork. Thread_starten sets it; Thread_stoppen and
    ''' btn_Trennen_Click clear it. The poller checks it after every single request, so a stop waits
    ''' at most for the request in progress.
    ''' </summary>
    Public monitoring As Boolean = False
    ''' <summary>
    ''' Handshake flag. The poller sets it as its last step after leaving the loop, the wait loops
    ''' in the handlers poll it, and Thread_starten resets it to False.
    ''' </summary>
    Public thrdAbort As Boolean = False

    ''' <summary>
    ''' Cleared at the end of every UpdateGUI pass.
    ''' </summary>
    Public interruptSperre As Boolean = False
    ''' <summary>
    ''' Channel last chosen through Kanalbeschreibung, with 0 meaning none. It selects the unit and
    ''' the write command in btn_Wert_ueberschreiben_Click.
    ''' </summary>
    Public aktiverKanal As Byte = 0

    ''' <summary>
    ''' Filtered ALM? answers. UpdateGUI compares alarmKanal1 and alarmKanal8 with "no 0", and an
    ''' empty string marks a missing answer.
    ''' </summary>
    Public alarmKanal1 As String = ""
    Public alarmKanal4 As String = ""
    Public alarmKanal5 As String = ""
    Public alarmKanal7 As String = ""
    Public alarmKanal8 As String = ""

    ''' <summary>
    ''' Written by the poller and read by UpdateGUI on the UI thread, without any lock. An empty
    ''' string means no answer. messwertKanal7 actually holds the ALM? answer of channel 7, and
    ''' messwertKanal12 holds the BTR? answer as a type, a space and a value.
    ''' </summary>
    Public messwertKanal1 As String = ""
    Public messwertKanal2 As String = ""
    Public messwertKanal3 As String = ""
    Public messwertKanal4 As String = ""
    Public messwertKanal5 As String = ""
    Public messwertKanal6 As String = ""
    Public messwertKanal7 As String = ""
    Public messwertKanal8 As String = ""
    Public messwertKanal9 As String = ""
    Public messwertKanal10 As String = ""
    Public messwertKanal11 As String = ""
    Public messwertKanal12 As String = ""

    Public verworfeneAntwort As Integer                 'Speicherplatz zum nachrechnen verworfener Rahmen

    ''' <summary>
    ''' Closing runs the disconnect handler, so polling stops and BMS.Trennen is called before the
    ''' window goes away.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StartUp.Close()       'Starbildschirm löschen
        btn_Trennen.PerformClick()               'Verbindung trennen
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Locks the input groups before any port is listed or chosen.
        Verbunden = False               'Verbindungen geschlossen/GUI gesperrt 
        PortsInitialisieren()           'Schnittstelle vorbereiten
        ' 0 matches no channel case, so the labels are cleared and the selection prompt is shown.
        Kanalbeschreibung(0)            'Parameter auf 0 setzen

        ToolTip1.SetToolTip(PictureBox1, "Parametriersperre aktiv!")
        ToolTip2.SetToolTip(PictureBox2, "Norvik Internetpräsenz")
        ToolStripStatusLabel1.Text = ""

    End Sub

    ''' <summary>
    ''' Each of the twelve channel buttons only passes its own number to KanalAbfrage.
    ''' </summary>
    Private Sub btn_Kanal1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kanal1.Click
        KanalAbfrage(1)
    End Sub

    Private Sub btn_Kanal2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kanal2.Click
        KanalAbfrage(2)
    End Sub

    Private Sub btn_Kanal3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kanal3.Click
        KanalAbfrage(3)
    End Sub

    Private Sub btn_Kanal4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kanal4.Click
        KanalAbfrage(4)
    End Sub

    Private Sub btn_Kanal5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kanal5.Click
        KanalAbfrage(5)
    End Sub

    Private Sub btn_Kanal6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kanal6.Click
        KanalAbfrage(6)
    End Sub

    Private Sub btn_Kanal7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kanal7.Click
        KanalAbfrage(7)
    End Sub

    Private Sub btn_Kanal8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kanal8.Click
        KanalAbfrage(8)
    End Sub

    Private Sub btn_Kanal9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kanal9.Click
        KanalAbfrage(9)
    End Sub

    Private Sub btn_Kanal10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kanal10.Click
        KanalAbfrage(10)
    End Sub

    Private Sub btn_Kanal11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kanal11.Click
        KanalAbfrage(11)
    End Sub

    Private Sub btn_Kanal12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kanal12.Click
        KanalAbfrage(12)
    End Sub

    ''' <summary>
    ''' Shows the channel description, pauses polling, reads the channel's current threshold with
    ''' TRSH? and shows it with a unit, then restarts polling.
    ''' </summary>
    Public Sub KanalAbfrage(ByVal Kanalnummer As Byte)
        Kanalbeschreibung(Kanalnummer)
        Thread_stoppen()
        Dim cnt As Integer
        ' Each pass sleeps 10 ms. Only on the tenth pass (about 100 ms) is the poller aborted, and
        ' only if it is in a sleep or wait; after that the loop waits for thrdAbort alone.
        While thrdAbort = False                     'warten bis Thread abgebrochen wird
            System.Threading.Thread.Sleep(10)
            cnt = cnt + 1
            If cnt = 10 Then
                ' An aborted poller never reaches the line that sets thrdAbort, so the loop is
                ' left with Exit While instead.
                If thrd.ThreadState = Threading.ThreadState.WaitSleepJoin Then
                    thrd.Abort()
                    Exit While
                End If
            End If
        End While
        ' Channel 12 is a count and gets "-" as its unit. All other channels take their unit from
        ' UICom.GetEinheit.
        Select Case Kanalnummer
            Case 12
                ' The handlers pass True as the third argument of BMS.Senden, while the poller
                ' passes False.
                lbl_Aktueller_Wert.Text = "Aktueller Wert: " & BMS.ReturnDataFilter(BMS.Senden("TRSH?", CStr(Kanalnummer), True)) & " -"
            Case Else
                lbl_Aktueller_Wert.Text = "Aktueller Wert: " & BMS.ReturnDataFilter(BMS.Senden("TRSH?", CStr(Kanalnummer), True)) & " " & UICom.GetEinheit
        End Select
        ' Always creates a fresh polling thread, whether the previous one ended on its own or was
        ' aborted.
        Thread_starten()

    End Sub

    ''' <summary>
    ''' Resets both flags before the new thread exists, so a later wait loop sees thrdAbort False
    ''' until this poller has left its loop. The 50 ms sleep runs on the caller's thread, before the
    ''' start.
    ''' </summary>
    Sub Thread_starten()
        monitoring = True
        thrdAbort = False
        System.Threading.Thread.Sleep(50)
        thrd = New System.Threading.Thread(AddressOf UeberwachungDoWork)
        thrd.Priority = System.Threading.ThreadPriority.Highest
        thrd.Start()

    End Sub

    ''' <summary>
    ''' Only clears the flag. Callers must wait for thrdAbort themselves before using the bus.
    ''' </summary>
    Sub Thread_stoppen()
        monitoring = False
    End Sub

    ''' <summary>
    ''' One cycle sends 11 requests in a fixed order, checks monitoring after each one, then records
    ''' whether every needed answer came back and hands the display to a new thread. Leaving the
    ''' loop always ends with thrdAbort being set.
    ''' </summary>
    Sub UeberwachungDoWork()
        While monitoring = True

            ' ALM? and BTR? answers go through ReturnAntwortFilter, and VAL? answers go through
            ' ReturnDataFilter.
            alarmKanal1 = BMS.ReturnAntwortFilter(BMS.Senden("ALM?", "1", False))           'immer Überwachen Alarmwert & Messerte(Kan 1-3,6,8,10-12)
            If monitoring = False Then Exit While
            messwertKanal1 = BMS.ReturnDataFilter(BMS.Senden("VAL?", "1", False))
            If monitoring = False Then Exit While
            messwertKanal2 = BMS.ReturnDataFilter(BMS.Senden("VAL?", "2", False))
            If monitoring = False Then Exit While
            messwertKanal3 = BMS.ReturnDataFilter(BMS.Senden("VAL?", "3", False))
            If monitoring = False Then Exit While

            messwertKanal6 = BMS.ReturnDataFilter(BMS.Senden("VAL?", "6", False))
            If monitoring = False Then Exit While

            ' Channel 7 stores an ALM? answer in its measurement field; UpdateGUI turns the codes
            ' 0, 30 and 40 into text.
            messwertKanal7 = BMS.ReturnDataFilter(BMS.Senden("ALM?", "7", False))
            If monitoring = False Then Exit While

            alarmKanal8 = BMS.ReturnAntwortFilter(BMS.Senden("ALM?", "8", False))
            If monitoring = False Then Exit While
            messwertKanal8 = BMS.ReturnDataFilter(BMS.Senden("VAL?", "8", False))
            If monitoring = False Then Exit While

            messwertKanal10 = BMS.ReturnDataFilter(BMS.Senden("VAL?", "10", False))
            If monitoring = False Then Exit While
            messwertKanal11 = BMS.ReturnDataFilter(BMS.Senden("VAL?", "11", False))
            If monitoring = False Then Exit While
            ' UpdateGUI splits this answer at its first space into a trigger type and a value
            ' while channel 1 is in alarm.
            messwertKanal12 = BMS.ReturnAntwortFilter(BMS.Senden("BTR?", "12", False))
            If monitoring = False Then Exit While

            ' Ten answers are checked, and a single empty one marks the whole cycle as failed.
            ' messwertKanal7 is not part of the check.
            If (alarmKanal1 = "") Or (messwertKanal1 = "") Or (messwertKanal2 = "") Or (messwertKanal3 = "") _
                Or (messwertKanal6 = "") Or (messwertKanal8 = "") Or (alarmKanal8 = "") Or _
                (messwertKanal10 = "") Or (messwertKanal11 = "") Or (messwertKanal12 = "") Then            'es kam keine Antwort vom Gerät oder Verbindung zu instabil
                ' Each Invoke blocks the poller until the UI thread has run it.
                Me.Invoke(New MethodInvoker(Sub() ToolStripStatusLabel1.BackColor = Color.OrangeRed))
                Me.Invoke(New MethodInvoker(Sub() ToolStripStatusLabel1.Text = "Keine Antwort vom Gerät"))
                verbindungUnterbrochen = True
            Else
                ' Set before the display thread starts, so UpdateGUI reads this cycle's state.
                verbindungUnterbrochen = False
            End If
            ' A fresh display thread is started on each cycle, so a lost connection clears the
            ' readings. As a background thread it does not keep the process alive after the
            ' form closes.
            thrd2 = New System.Threading.Thread(AddressOf UpdateGUI)
            thrd2.Priority = System.Threading.ThreadPriority.Lowest
            thrd2.IsBackground = True
            ' This pause also spaces consecutive bus requests: a cycle takes its request time plus
            ' at least 50 ms.
            System.Threading.Thread.Sleep(50)
            thrd2.Start()

        End While

        ' Setting the flag last means a waiting handler gets the bus only after the poller has
        ' stopped sending.
        If monitoring = False Then thrdAbort = True     'Damit implementiert wieder Schreiben kann
        System.Threading.Thread.Sleep(50)

    End Sub
    ''' <summary>
    ''' Runs on thrd2, where every InvokeRequired test is True. Each of the eight blocks therefore
    ''' hands the whole method to the UI thread, where every test is False and all fields are
    ''' updated. Relaxed delegate conversion drops the string argument, and a single display thread
    ''' causes eight full passes. Any exception ends the current pass silently.
    ''' </summary>
    Private Sub UpdateGUI()
        Try

            If tb_Messwert_Kanal1.InvokeRequired Then
                tb_Messwert_Kanal1.Invoke(New Action(Of String)(AddressOf UpdateGUI), messwertKanal1)
            Else
                ' "no 0" is the only answer treated as alarm-free. Any other text, even an
                ' unexpected one, colours the field red and sets the warning state. Without an
                ' answer, colour, warning and the status "Keine Antwort vom Gerät" stay.
                If verbindungUnterbrochen = True Then
                ElseIf alarmKanal1 <> "no 0" Then                                                  'Warnung vor Alarm
                    tb_Messwert_Kanal1.BackColor = Color.OrangeRed

                    Dim art As String
                    Dim Messwert As String

                    Dim position, laenge As Byte
                    ' InStr is 1-based. Example: "Ze 25" gives position 3 and length 5, so art =
                    ' "Ze" and Messwert = Mid(s, 4, 2) = "25". Without a space, position is 0 and
                    ' Mid gets a length of -1, which throws into the Catch.
                    position = InStr(messwertKanal12, " ")
                    laenge = messwertKanal12.Length
                    art = Mid(messwertKanal12, 1, position - 1)
                    Messwert = Mid(messwertKanal12, position + 1, laenge - position)

                    warnung = True

                    ' Like with * wildcards matches a substring. "Ze" is tested before "Une", then
                    ' "no"; if none matches, the status text keeps its previous content.
                    If art Like "*Ze*" Then
                        art = "aktives"
                        Messwert = Messwert & " kΩ"
                        ToolStripStatusLabel1.Text = String.Format("Status: Ausgelöst über {0} Verfahren. Auslösewert = {1}", art, Messwert)
                    ElseIf art Like "*Une*" Then
                        art = "passives"
                        Messwert = Messwert & " V"
                        ToolStripStatusLabel1.Text = String.Format("Status: Ausgelöst über {0} Verfahren. Auslösewert = {1}", art, Messwert)
                    ElseIf art Like "*no*" Then
                        ToolStripStatusLabel1.Text = "Status: Fehler im Netz."
                    End If

                Else
                    warnung = False
                    tb_Messwert_Kanal1.BackColor = Color.LawnGreen
                    ToolStripStatusLabel1.Text = "Status: kein Fehler im Netz."
                End If

                If verbindungUnterbrochen = True Then                                           'Verbindung unterbrochen - Ausgabe löschen, da ja kein aktueller Wert anliegt.
                    tb_Messwert_Kanal1.Text = "-"
                Else
                    tb_Messwert_Kanal1.Text = messwertKanal1 & " kΩ"
                End If
            End If

            If tb_Messwert_Kanal2.InvokeRequired Then
                tb_Messwert_Kanal2.Invoke(New Action(Of String)(AddressOf UpdateGUI), messwertKanal2)
            Else
                If verbindungUnterbrochen = True Then
                    tb_Messwert_Kanal2.Text = "-"
                Else
                    tb_Messwert_Kanal2.Text = messwertKanal2 & " nF"
                End If
            End If

            If tb_Messwert_Kanal3.InvokeRequired Then
                tb_Messwert_Kanal3.Invoke(New Action(Of String)(AddressOf UpdateGUI), messwertKanal3)
            Else
                If verbindungUnterbrochen = True Then
                    tb_Messwert_Kanal3.Text = ""
                Else
                    ' The length minus 4 selects the display. Exactly four characters shows
                    ' "ungültig" only for "1000" and otherwise leaves the old text; five
                    ' characters gets Ω; every other length gets kΩ, for example "180" becomes
                    ' "180 kΩ".
                    Select Case messwertKanal3.Length - 4
                        Case 0 : If messwertKanal3 = "1000" Then tb_Messwert_Kanal3.Text = "ungültig"
                        Case 1 : tb_Messwert_Kanal3.Text = messwertKanal3 & " Ω"
                        Case Else : tb_Messwert_Kanal3.Text = messwertKanal3 & " kΩ"
                    End Select

                End If
            End If
            If tb_Messwert_Kanal6.InvokeRequired Then
                tb_Messwert_Kanal6.Invoke(New Action(Of String)(AddressOf UpdateGUI), messwertKanal6)
            Else
                If verbindungUnterbrochen = True Then
                    tb_Messwert_Kanal6.Text = "-"
                Else
                    tb_Messwert_Kanal6.Text = messwertKanal6 & " nF"
                End If
            End If
            If tb_Messwert_Kanal7.InvokeRequired Then
                tb_Messwert_Kanal7.Invoke(New Action(Of String)(AddressOf UpdateGUI), messwertKanal7)
            Else
                ' The code is replaced by text in the shared field itself, so later passes in the
                ' same cycle no longer match any case. The colour changes only for these three
                ' codes.
                Select Case messwertKanal7
                    Case "0" : messwertKanal7 = "kein Fehler" : tb_Messwert_Kanal7.BackColor = Color.LawnGreen
                    Case "30" : messwertKanal7 = "E/KE" : tb_Messwert_Kanal7.BackColor = Color.OrangeRed
                    Case "40" : messwertKanal7 = "L1/+,L2/-" : tb_Messwert_Kanal7.BackColor = Color.OrangeRed
                End Select

                If verbindungUnterbrochen = True Then
                    tb_Messwert_Kanal7.Text = ""
                Else
                    tb_Messwert_Kanal7.Text = messwertKanal7
                End If
            End If

            If tb_Messwert_Kanal8.InvokeRequired Then
                tb_Messwert_Kanal8.Invoke(New Action(Of String)(AddressOf UpdateGUI), messwertKanal8)
            Else
                ' The colour is set even when the connection is lost. An empty alarm answer is not
                ' "no 0", so the field then turns red.
                If alarmKanal8 <> "no 0" Then
                    tb_Messwert_Kanal8.BackColor = Color.OrangeRed
                Else
                    tb_Messwert_Kanal8.BackColor = Color.LawnGreen
                End If
                If verbindungUnterbrochen = True Then
                    tb_Messwert_Kanal8.Text = "-"
                Else
                    tb_Messwert_Kanal8.Text = messwertKanal8 & " V"
                End If
            End If

            If tb_Messwert_Kanal10.InvokeRequired Then
                tb_Messwert_Kanal10.Invoke(New Action(Of String)(AddressOf UpdateGUI), messwertKanal10)
            Else
                If verbindungUnterbrochen = True Then
                    tb_Messwert_Kanal10.Text = "-"
                Else
                    tb_Messwert_Kanal10.Text = messwertKanal10 & " °C"
                End If
            End If

            If tb_Messwert_Kanal11.InvokeRequired Then
                tb_Messwert_Kanal11.Invoke(New Action(Of String)(AddressOf UpdateGUI), messwertKanal11)
            Else
                If verbindungUnterbrochen = True Then
                    tb_Messwert_Kanal11.Text = "-"
                Else
                    tb_Messwert_Kanal11.Text = messwertKanal11 & " °C"
                End If
            End If

        Catch ex As Exception

        End Try
        interruptSperre = False                         'Sperre Aufheben
    End Sub


    ''' <summary>
    ''' Stores the channel as aktiverKanal and fills the description, range, default and step
    ''' labels. Any number outside 1 to 12 clears them and shows the selection prompt.
    ''' </summary>
    Private Sub Kanalbeschreibung(ByVal Kanal As Byte)
        aktiverKanal = Kanal                                                'Kanalnummer global speichern
        Select Case Kanal
            Case 1
                lbl_gewaehlter_Kanal.Text = btn_Kanal1.Text
                lbl_Bezeichnung.Text = "Ansprechwert der Isolationsmessung (aktives Verfahren)"
                lbl_Einstellbereich.Text = "10...1000 [kΩ]"
                lbl_Standard.Text = "25 [kΩ]"
                lbl_Schrittgroesse.Text = "1 [kΩ]"
            Case 2
                lbl_gewaehlter_Kanal.Text = btn_Kanal2.Text
                lbl_Bezeichnung.Text = "Ce-Wert [nF] (fest gesetzt),(System-Ableitkapazität)"
                lbl_Einstellbereich.Text = "1...200 [nF]"
                lbl_Standard.Text = "1 [nF]"
                lbl_Schrittgroesse.Text = "1 [nF]"
            Case 3
                lbl_gewaehlter_Kanal.Text = btn_Kanal3.Text
                lbl_Bezeichnung.Text = "Re-Wert [kΩ] (fest gesetzt) System-Isolationsfehler (Gut-Zustand)"
                lbl_Einstellbereich.Text = "10...500 [kΩ]"
                lbl_Standard.Text = "180 [kΩ]"
                lbl_Schrittgroesse.Text = "1 [kΩ]"
            Case 4
                lbl_gewaehlter_Kanal.Text = btn_Kanal4.Text
                lbl_Bezeichnung.Text = "|Ze|-Messdaten-Puffergröße"
                lbl_Einstellbereich.Text = "1...10"
                lbl_Standard.Text = "4"
                lbl_Schrittgroesse.Text = "1"
            Case 5
                lbl_gewaehlter_Kanal.Text = btn_Kanal5.Text
                lbl_Bezeichnung.Text = "Nicht implementiert"
                lbl_Einstellbereich.Text = "Nicht implementiert"
                lbl_Standard.Text = "Nicht implementiert"
                lbl_Schrittgroesse.Text = "Nicht implementiert"
            Case 6
                lbl_gewaehlter_Kanal.Text = btn_Kanal6.Text
                lbl_Bezeichnung.Text = "Nicht implementiert"
                lbl_Einstellbereich.Text = "Nicht implementiert"
                lbl_Standard.Text = "Nicht implementiert"
                lbl_Schrittgroesse.Text = "Nicht implementiert"
            Case 7
                lbl_gewaehlter_Kanal.Text = btn_Kanal7.Text
                lbl_Bezeichnung.Text = "Nicht implementiert"
                lbl_Einstellbereich.Text = "Nicht implementiert"
                lbl_Standard.Text = "Nicht implementiert"
                lbl_Schrittgroesse.Text = "Nicht implementiert"
            Case 8
                lbl_gewaehlter_Kanal.Text = btn_Kanal8.Text
                lbl_Bezeichnung.Text = "Ansprechwert der Isolationsmessung (passives Verfahren, Schwellwert Uan [V])"
                lbl_Einstellbereich.Text = "0...3000 [V] (0 = deaktiviert)"
                lbl_Standard.Text = "125 [V]"
                lbl_Schrittgroesse.Text = "1 [V]"
            Case 9
                lbl_gewaehlter_Kanal.Text = btn_Kanal9.Text
                lbl_Bezeichnung.Text = "Ansprechwert Störungserkennung über Fläche [%]"
                lbl_Einstellbereich.Text = "0...50 [%] (0 = deaktiviert)"
                lbl_Standard.Text = "15 [%]"
                lbl_Schrittgroesse.Text = "1 [%]"
            Case 10
                lbl_gewaehlter_Kanal.Text = btn_Kanal10.Text
                lbl_Bezeichnung.Text = "Überwachung Netzankopplung L,N"
                lbl_Einstellbereich.Text = "1: ein (Überwachung aktiv)" & vbNewLine & "0: aus (Überwachung inaktiv)"
                lbl_Standard.Text = "1"
                lbl_Schrittgroesse.Text = "-"
            Case 11
                lbl_gewaehlter_Kanal.Text = btn_Kanal11.Text
                lbl_Bezeichnung.Text = "Überwachung E-KE-Ankopplung"
                lbl_Einstellbereich.Text = "1: ein (Überwachung aktiv)" & vbNewLine & "0: aus (Überwachung inaktiv)"
                lbl_Standard.Text = "1"
                lbl_Schrittgroesse.Text = "-"
            Case 12
                lbl_gewaehlter_Kanal.Text = btn_Kanal12.Text
                lbl_Bezeichnung.Text = "Anzahl Störungen bis Gerätefehler [-]"
                lbl_Einstellbereich.Text = "0...10 (0 = deaktiviert)"
                lbl_Standard.Text = "6"
                lbl_Schrittgroesse.Text = "1"
            Case Else
                lbl_gewaehlter_Kanal.Text = ""
                lbl_Bezeichnung.Text = ""
                lbl_Einstellbereich.Text = ""
                lbl_Standard.Text = ""
                lbl_Schrittgroesse.Text = vbNewLine & "Bitte Kanal auswählen"
        End Select
        ' Forces the redraw before KanalAbfrage blocks the UI thread in its wait loop.
        Me.Refresh()
    End Sub

    Private Sub PortsInitialisieren()
        ' Lists only the ports present at start-up; the list is not refreshed later.
        For Each portname As String In System.IO.Ports.SerialPort.GetPortNames()            'Alle COM Ports in Array eintragen
            cb_COMPort.Items.Add(portname)
        Next
    End Sub

    ''' <summary>
    ''' Verbunden is set only when BMS.Verbinden reports success; otherwise the window stays
    ''' unconnected with no message here.
    ''' </summary>
    Private Sub btn_Verbinden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Verbinden.Click
        Adresse = cb_Adresse.Text                           'Adresse speichern
        ' String comparison: any non-empty text is greater than "", so this checks only that
        ' something was chosen.
        If cb_COMPort.Text > "" Then        'Com-Port wurde gewählt
            If BMS.Verbinden(cb_COMPort.Text) = True Then
                Verbunden = True                        'Verbindung hergestellt-> nächste Schritt
            End If
        Else
            MsgBox("Es wurde kein COM-Port gewählt")
        End If

    End Sub

    ''' <summary>
    ''' Stops polling without waiting for the poller. It sets thrdAbort itself and gives the poller
    ''' 100 ms to reach its next monitoring check. If BMS.Trennen returns False, the controls stay
    ''' enabled while polling is stopped.
    ''' </summary>
    Private Sub btn_Trennen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Trennen.Click
        monitoring = False                                  'Thread stoppen
        thrdAbort = True
        System.Threading.Thread.Sleep(100)
        If BMS.Trennen() = True Then                        'BUS Verbindung trennen
            Verbunden = False                               'GUI neu ausrichten
            Me.Text = "iso1685FR-Set V2.0"
        End If
    End Sub

    Private Sub btn_Log_loeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Log_loeschen.Click
        ' Only Yes clears the log; No leaves it unchanged.
        Select Case MsgBox("Wollen Sie das Buskommunkationsfenster leeren?", MsgBoxStyle.YesNo, "Frage")
            Case MsgBoxResult.Yes
                tb_Log.Text = ""
            Case MsgBoxResult.No
        End Select

    End Sub

    ''' <summary>
    ''' Uses the same stop-and-wait pattern as KanalAbfrage so that BMS.DatumUhrzeit has the bus to
    ''' itself, then resumes polling.
    ''' </summary>
    Private Sub btn_Uhrzeit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Uhrzeit.Click
        Thread_stoppen()
        Dim cnt As Integer
        While thrdAbort = False
            System.Threading.Thread.Sleep(10)
            cnt = cnt + 1
            If cnt = 10 Then
                If thrd.ThreadState = Threading.ThreadState.WaitSleepJoin Then
                    thrd.Abort()
                    Exit While
                End If
            End If
        End While

        BMS.DatumUhrzeit()
        Thread_starten()
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns an Object holding a Double.
    ''' btn_Wert_ueberschreiben_Click is its only caller here.
    ''' </summary>
    Public Function XcBerechnen()
        Dim Frequenz As Integer
        Dim Ce, Xc As Double
        Frequenz = 25
        ' messwertKanal2 is text converted to a number here. An empty reading (no cycle yet, or no
        ' answer) counts as 0, like a reading of 0: Xc is then infinite, and the hysteresis
        ' warning in btn_Wert_ueberschreiben_Click never appears.
        If IsNumeric(messwertKanal2) Then Ce = messwertKanal2 / (10 ^ 9) 'Wert in Farad
        ' Capacitive reactance Xc = 1/(2π·f·Ce) at f = 25 Hz, where Ce is the channel-2 reading in
        ' farads, scaled to kΩ and rounded. Example: 100 nF gives 1/(2π·25·1e-7) = 63662 Ω, so Xc
        ' = 64.
        Xc = Math.Round((1 / (2 * Math.PI * Frequenz * Ce)) / 1000)
        XcBerechnen = Xc
    End Function

    ''' <summary>
    ''' Picks a unit for the active channel, checks the inputs, pauses polling, writes tb_neuerWert
    ''' to the device, then reads the threshold back and shows it. For channel 1 it may first ask
    ''' the user to confirm.
    ''' </summary>
    Private Sub btn_Wert_ueberschreiben_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Wert_ueberschreiben.Click
        Dim Einheit As String = ""
        Select Case aktiverKanal
            Case 1 : Einheit = "kΩ"
            Case 3 : Einheit = "kΩ"
            Case 2 : Einheit = "nF"
            Case 8 : Einheit = "V"
            Case 9 : Einheit = "%"
            Case 12 : Einheit = "-"
            Case Else : Einheit = ""
        End Select

        ' "Aktueller Wert: " has exactly 16 characters, so this length means no value was ever
        ' appended after the prefix.
        If lbl_Aktueller_Wert.Text.Length = 16 Then                 'Textfeld ist leer -> Daten ungültig
            MsgBox("Es wurde kein Kanal zum parametrieren ausgewählt!", MsgBoxStyle.OkOnly, "Fehler")           'Warnung ausgeben
        ElseIf tb_neuerWert.Text <= "" Then
            MsgBox("Es wurde kein neuer Wert eingetragen!", MsgBoxStyle.OkOnly, "Fehler")
        Else


            System.Threading.Thread.Sleep(50)
            Thread_stoppen()
            System.Threading.Thread.Sleep(50)

            Dim cnt As Integer
            While thrdAbort = False
                System.Threading.Thread.Sleep(10)
                cnt = cnt + 1
                If cnt = 10 Then
                    If thrd.ThreadState = Threading.ThreadState.WaitSleepJoin Then
                        thrd.Abort()
                        Exit While
                    End If
                End If
            End While


            ' Sends a TRSH? for the active channel before any write; its answer is not used.
            BMS.Senden("TRSH?", CStr(aktiverKanal), True)                         'Verbinden und Überwachung entkoppeln

            Dim abgebrochen As Boolean = False

            If aktiverKanal = 1 Then
                ' Xc is based on the last polled channel-2 reading, not on a value entered here.
                Dim Xc As Double = XcBerechnen()

                ' The limit is 73 % of Xc. With Xc = 64 the limit is 46.72, so 47 kΩ and above
                ' asks for confirmation and 46 passes silently. A value that is no number gets no
                ' warning and goes to the device as on the other channels.
                If IsNumeric(tb_neuerWert.Text) AndAlso Int(tb_neuerWert.Text) >= (Xc * 0.73) Then   'Aktivwert liegt bereits im Hysterseebereich / möglicher Alarmblock
                    Dim warnText As String = "Der von Ihnen gewählte Ansprechwert Zan (" & tb_neuerWert.Text & " kOhm) liegt im Bereich der Hysterese. Das Gerät wird im Fehlerfall den Alarmzustand nicht eigenständig verlassen können (siehe Handbuch Kapitel 6.1.2)." & vbNewLine & _
                        vbNewLine & "Es wird ein Ansprechwert Zan ≤ " & Math.Round((Xc * 0.73)) & " kOhm empfohlen." & vbNewLine & _
                        vbNewLine & "Möchten Sie dennoch den Ansprechwert Zan auf " & tb_neuerWert.Text & " kOhm festlegen?"
                    Select Case MsgBox(warnText, MsgBoxStyle.YesNo + vbExclamation + vbApplicationModal + MsgBoxStyle.DefaultButton2, "Info - weitere Informationen Handbuch Kapitel 6.1.2")
                        Case MsgBoxResult.Yes
                        Case MsgBoxResult.No
                            abgebrochen = True
                    End Select


                End If
            End If


            ' Channels 1 (unless the user declined), 2, 3, 4, 8, 9, 10, 11 and 12 are written with
            ' TRSH. Any answer containing "no" shows PictureBox1, which carries the parameter-lock
            ' tooltip. Channels 5, 6 and 7 use TRSHE, and a declined channel-1 write sends
            ' nothing.
            If (aktiverKanal = 1 And abgebrochen = False) Or aktiverKanal = 3 Or aktiverKanal = 8 Or aktiverKanal = 2 _
                Or aktiverKanal = 10 Or aktiverKanal = 11 Or aktiverKanal = 4 Or aktiverKanal = 9 Or aktiverKanal = 12 Then
                If BMS.Senden("TRSH", tb_neuerWert.Text, True) Like "*no*" Then
                    PictureBox1.Visible = True
                Else
                    PictureBox1.Visible = False
                End If
            ElseIf abgebrochen = False Then
                BMS.Senden("TRSHE", tb_neuerWert.Text, True)
            End If
            System.Threading.Thread.Sleep(50)

            ' Reads the value back, so the label shows what the device now holds. Channels 4, 10
            ' and 11 get an empty unit from the table above.
            lbl_Aktueller_Wert.Text = "Aktueller Wert: " & BMS.ReturnDataFilter(BMS.Senden("TRSH?", CStr(aktiverKanal), True)) & " " & Einheit
            System.Threading.Thread.Sleep(50)
            Thread_starten()
        End If
    End Sub

    ''' <summary>
    ''' Pauses polling the same way, sends DEFLT without an argument, logs the reset and resumes
    ''' polling.
    ''' </summary>
    Private Sub btn_Werkseinstellung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Werkseinstellung.Click
        Thread_stoppen()
        Dim cnt As Integer
        While thrdAbort = False                     'warten bis Thread abgebrochen wird
            System.Threading.Thread.Sleep(10)
            cnt = cnt + 1
            If cnt = 10 Then
                If thrd.ThreadState = Threading.ThreadState.WaitSleepJoin Then
                    thrd.Abort()
                    Exit While
                End If
            End If
        End While
        BMS.Senden("DEFLT", "", True)
        ' Resets the label to the bare prefix, so btn_Wert_ueberschreiben refuses to write until a
        ' channel is read again.
        lbl_Aktueller_Wert.Text = "Aktueller Wert: "
        UICom.Log("" & vbNewLine & "Werkseinstellungen wurden geladen.")
        Thread_starten()
    End Sub

    Private Sub btn_Log_speichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Log_speichern.Click

        ' The suggested name ends with today's date in its default string form.
        SaveFileDialog1.FileName = "iso1685FR_Set_Log_" & Date.Today
        SaveFileDialog1.Filter = "txt(*.txt)| *.txt"
        Dim ergebnis As DialogResult = SaveFileDialog1.ShowDialog()
        If ergebnis = DialogResult.OK AndAlso SaveFileDialog1.FileName <> "" Then          'ABfragen nach Auswahl eines Speicherortes

            ' Fixed file number 1. Output mode replaces an existing file, and PrintLine adds a
            ' line end after the log text.
            FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output)
            PrintLine(1, tb_Log.Text)
            FileClose(1)

        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Hands the address string to the shell, which opens it with the default handler.
        Process.Start("www.norvik.example")
    End Sub

    Private Sub PictureBox2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        ' Shows a hand cursor while the pointer is over PictureBox2; MouseLeave restores the
        ' arrow.
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        Me.Cursor = Cursors.Arrow
    End Sub
End Class
