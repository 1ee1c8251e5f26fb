''' <summary>One test per job, through the forms as the user clicks them, against the stand-in.</summary>
Public Class AblaufTests
    Inherits Hilfe

    <Fact>
    Public Sub Start_AkzeptierenZeigtHauptfenster_SchliessenBeendet()
        ' Formulare hands out the program's default form instances. Clicking Button1 of the start
        ' form must show Form1 and hide the start form. Before any connection, only GroupBox1 may
        ' be enabled.
        Dim start As StartUp = Formulare.StartUp
        start.Show()
        start.Button1.PerformClick()
        Dim f As Form1 = Formulare.Form1
        Assert.True(f.Visible)
        Assert.False(start.Visible)
        Assert.True(f.GroupBox1.Enabled)
        Assert.False(f.GroupBox2.Enabled Or f.GroupBox3.Enabled Or f.GroupBox4.Enabled Or f.GroupBox5.Enabled Or f.GroupBox6.Enabled Or f.GroupBox7.Enabled)
        Assert.Contains("Bitte Kanal auswählen", f.lbl_Schrittgroesse.Text)

        ' Closing the main window must also dispose the start form. Reading Formulare.StartUp
        ' again then yields a fresh default instance, and its Button2 must dispose it.
        f.Close()
        Assert.True(start.IsDisposed)

        start = Formulare.StartUp
        start.Show()
        start.Button2.PerformClick()
        Assert.True(start.IsDisposed)
    End Sub

    <Fact>
    Public Sub Verbinden_ZeigtGeraetImTitelUndGibtGruppenFrei()
        Dim f As Form1 = Verbinden()
        Assert.Contains(Port, f.cb_COMPort.Items.Cast(Of String)())
        Assert.Equal("iso1685FR-Set V2.0 - verbunden mit Stand-in V1.0", f.Text)
        Assert.True(f.GroupBox2.Enabled And f.GroupBox3.Enabled And f.GroupBox7.Enabled)
        Assert.False(f.cb_COMPort.Enabled Or f.btn_Verbinden.Enabled)
    End Sub

    <Fact>
    Public Sub Ueberwachung_FuelltMesswerteUndStatus()
        Dim f As Form1 = Verbinden()
        Assert.True(Warten(Function() f.tb_Messwert_Kanal11.Text = "30 °C"))
        Assert.Equal("120 kΩ", f.tb_Messwert_Kanal1.Text)
        Assert.Equal("10 nF", f.tb_Messwert_Kanal2.Text)
        Assert.Equal("180 kΩ", f.tb_Messwert_Kanal3.Text)
        Assert.Equal("kein Fehler", f.tb_Messwert_Kanal7.Text)
        Assert.Equal("12 V", f.tb_Messwert_Kanal8.Text)
        Assert.Equal("Status: kein Fehler im Netz.", f.ToolStripStatusLabel1.Text)
        Assert.Equal(Color.LawnGreen, f.ToolStripStatusLabel1.BackColor)
    End Sub

    <Fact>
    Public Sub Lesen_Kanal1ZeigtBeschreibungUndSchwelle()
        Dim f As Form1 = Verbinden()
        f.btn_Kanal1.PerformClick()
        Assert.Equal("Kanal 1 [Zan]", f.lbl_gewaehlter_Kanal.Text)
        Assert.Equal("Aktueller Wert: 25 kΩ", f.lbl_Aktueller_Wert.Text)
    End Sub

    <Fact>
    Public Sub Schreiben_ZanUeberZeLoestAktivesVerfahrenAus()
        Dim f As Form1 = Verbinden()
        Assert.True(Warten(Function() f.tb_Messwert_Kanal2.Text = "10 nF"))
        f.btn_Kanal1.PerformClick()
        f.tb_neuerWert.Text = "150"
        f.btn_Wert_ueberschreiben.PerformClick()
        Assert.Equal("Aktueller Wert: 150 kΩ", f.lbl_Aktueller_Wert.Text)
        Assert.False(f.PictureBox1.Visible)
        Assert.True(Warten(Function() f.ToolStripStatusLabel1.Text.Contains("aktives")))
        Assert.Equal("Status: Ausgelöst über aktives Verfahren. Auslösewert = 120 kΩ", f.ToolStripStatusLabel1.Text)
        Assert.Equal(Color.OrangeRed, f.tb_Messwert_Kanal1.BackColor)

        ' A non-numeric entry must leave monitoring running.
        f.tb_neuerWert.Text = "abc"
        f.btn_Wert_ueberschreiben.PerformClick()
        Assert.True(f.monitoring)

        f.tb_neuerWert.Text = "25"
        f.btn_Wert_ueberschreiben.PerformClick()
        Assert.Equal("Aktueller Wert: 25 kΩ", f.lbl_Aktueller_Wert.Text)
    End Sub

    <Fact>
    Public Sub Uhrzeit_SendetZeitJahrUndDatum()
        Dim protokoll As String = Environment.GetEnvironmentVariable("GERAET_LOG")
        Dim f As Form1 = Verbinden()
        Dim bisher As Integer = IO.File.ReadAllText(protokoll).Length
        Dim vorher As Date = Now
        f.btn_Uhrzeit.PerformClick()
        Dim nachher As Date = Now
        Assert.Contains("Datum und Uhrzeit eingestellt.", f.tb_Log.Text)

        Assert.True(Warten(Function() IO.File.ReadAllText(protokoll).Contains(":;001:DATE ")))
        Dim neu As String = IO.File.ReadAllText(protokoll).Substring(bisher)
        ' The minute may turn between vorher and nachher, so either TIME is accepted. DATE carries
        ' the day without a leading zero followed by a two-digit month, so 5 March gives DATE 503.
        Assert.True(neu.Contains(":;002:TIME " & vorher.ToString("HHmm") & "&") Or neu.Contains(":;002:TIME " & nachher.ToString("HHmm") & "&"), neu)
        Assert.Contains(":;002:YEAR " & nachher.Year & "&", neu)
        Assert.Contains(":;002:DATE " & nachher.Day & nachher.ToString("MM") & "&", neu)
    End Sub

    <Fact>
    Public Sub Werkseinstellung_SetztSchwellenZurueck()
        Dim f As Form1 = Verbinden()
        f.btn_Kanal2.PerformClick()
        f.tb_neuerWert.Text = "30"
        f.btn_Wert_ueberschreiben.PerformClick()
        Assert.Equal("Aktueller Wert: 30 nF", f.lbl_Aktueller_Wert.Text)

        f.btn_Werkseinstellung.PerformClick()
        Assert.Equal("Aktueller Wert: ", f.lbl_Aktueller_Wert.Text)
        Assert.Contains("Werkseinstellungen wurden geladen.", f.tb_Log.Text)
        f.btn_Kanal2.PerformClick()
        Assert.Equal("Aktueller Wert: 1 nF", f.lbl_Aktueller_Wert.Text)
    End Sub

    <Fact>
    Public Sub LogLoeschen_NeinBehaeltText_JaLeert()
        Dim f As Form1 = Verbinden()
        f.btn_Kanal1.PerformClick()
        Assert.Contains("TRSH", f.tb_Log.Text)
        ' The answer timer must start before the click, because the modal question blocks
        ' PerformClick until a button is pressed. No keeps the log; Yes empties it.
        Antworten("No")
        f.btn_Log_loeschen.PerformClick()
        Assert.Contains("TRSH", f.tb_Log.Text)

        Antworten("Yes")
        f.btn_Log_loeschen.PerformClick()
        Assert.Equal("", f.tb_Log.Text)
    End Sub

    <Fact>
    Public Sub LogSpeichern_AngebotenerNameSchreibtLog()
        Dim f As Form1 = Verbinden()
        f.btn_Kanal1.PerformClick()
        ' The save dialog proposes a name starting with iso1685FR_Set_Log_ and today's date. The
        ' file holds the log text plus a final CRLF and is deleted even when an assertion fails.
        Antworten("Save")
        f.btn_Log_speichern.PerformClick()
        Dim datei As String = f.SaveFileDialog1.FileName
        Try
            Assert.StartsWith("iso1685FR_Set_Log_" & Date.Today, IO.Path.GetFileName(datei))
            Assert.Equal(f.tb_Log.Text & vbCrLf, IO.File.ReadAllText(datei))
        Finally
            IO.File.Delete(datei)
        End Try
    End Sub

    <Fact>
    Public Sub Trennen_SperrtGruppen_DanachWiederVerbinden()
        Dim f As Form1 = Verbinden()
        ' Disconnecting restores the bare title, locks the groups and enables the port choice
        ' again.
        f.btn_Trennen.PerformClick()
        Assert.Equal("iso1685FR-Set V2.0", f.Text)
        Assert.False(f.GroupBox2.Enabled Or f.GroupBox3.Enabled Or f.btn_Trennen.Enabled)
        Assert.True(f.btn_Verbinden.Enabled And f.cb_COMPort.Enabled)

        ' Pumps messages for 400 ms, as Hilfe.Dispose does, so the monitoring thread can run out
        ' before reconnecting.
        Warten(Function() False, 400)
        f.btn_Verbinden.PerformClick()
        Assert.Equal("iso1685FR-Set V2.0 - verbunden mit Stand-in V1.0", f.Text)
    End Sub
End Class
