''' <summary>The rules the jobs rest on: checksum, frames, answer filters, units and the display pass.</summary>
Public Class RegelTests
    Inherits Hilfe

    <Fact>
    Public Sub Pruefsumme_JederBereichHatPraefixUndVersatz()
        ' Tracing "zz": 256 minus 2 × 122 is 12, which is below 56, so the result is prefix dZ
        ' plus character 12 + 66 = 78, N. For "ZZ\" the sum 272 wraps to 240, giving VV plus 240 −
        ' 172 = 68, D.
        Assert.Equal("dZN", BMS.ChecksummeBerechnen("zz"))     '12
        Assert.Equal("zzH", BMS.ChecksummeBerechnen("bb"))     '60
        Assert.Equal("d", BMS.ChecksummeBerechnen("NN"))       '100
        Assert.Equal("9]", BMS.ChecksummeBerechnen("j"))       '150
        Assert.Equal("rM", BMS.ChecksummeBerechnen("A"))       '191
        Assert.Equal("VVD", BMS.ChecksummeBerechnen("ZZ\"))    '240, unter null umgebrochen
    End Sub

    <Fact>
    Public Sub Senden_RahmenNachAdresse_UeberlangeUndFehlendeAntwort()
        ' Senden frames the command with Form1's address as three digits and logs the sent frame
        ' in tb_Log. It returns the raw answer ending at its CR.
        Formulare.Form1.Adresse = 2
        Assert.True(BMS.Verbinden(Port))
        Assert.Equal(":;001:TRSH 25&r`" & vbCr, BMS.Senden("TRSH?", "1"))
        Assert.Contains(":;002:TRSH? 1&" & BMS.ChecksummeBerechnen(":;002:TRSH? 1&") & vbCr, Formulare.Form1.tb_Log.Text)

        BMS.Senden("TRSH?", "5")
        Assert.Equal("-/-", BMS.Senden("TRSH", New String("9"c, 35)))
        BMS.Senden("DEFLT")

        AdresseSetzen(5)
        Assert.Equal("", BMS.Senden("IDNM?"))
        Assert.Contains(":;005:IDNM?&" & BMS.ChecksummeBerechnen(":;005:IDNM?&") & vbCr, Formulare.Form1.tb_Log.Text)
        AdresseSetzen(12)
        Assert.Equal("", BMS.Senden("VAL?", "1"))
        Assert.Contains(":;012:VAL? 1&" & BMS.ChecksummeBerechnen(":;012:VAL? 1&") & vbCr, Formulare.Form1.tb_Log.Text)
        Assert.False(BMS.Validierung())
    End Sub

    <Fact>
    Public Sub Filter_KopfUndUndZeichen()
        ' Both filters strip the :;001: header and everything from the ampersand on. A frame
        ' without an ampersand gives Nothing.
        Assert.Equal("no 0", BMS.ReturnAntwortFilter(":;001:no 0&m" & vbCr))
        Assert.Equal("120", BMS.ReturnDataFilter(":;001:VAL 120&dZF" & vbCr))
        Assert.Null(BMS.ReturnAntwortFilter(":;001:no 0"))
        Assert.Null(BMS.ReturnDataFilter(":;001:VAL 120"))
    End Sub

    <Fact>
    Public Sub Einheit_ZwischenKlammern_UndXc()
        ' GetEinheit takes the unit between the square brackets of lbl_Standard and gives an empty
        ' string when the closing bracket is missing.
        Dim f As Form1 = Formulare.Form1
        f.lbl_Standard.Text = "25 [kΩ]"
        Assert.Equal("kΩ", UICom.GetEinheit())
        f.lbl_Standard.Text = "25 [kΩ"
        Assert.Equal("", UICom.GetEinheit())
        f.messwertKanal2 = "100"
        Assert.Equal(64.0, f.XcBerechnen())
    End Sub

    ''' <summary>
    ''' Calls the private UpdateGUI through reflection, so the display pass runs on directly set
    ''' values without a device.
    ''' </summary>
    Private Shared Sub Anzeigen(ByVal f As Form1)
        GetType(Form1).GetMethod("UpdateGUI", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
    End Sub

    <Fact>
    Public Sub Anzeige_Kanal3NachLaenge()
        Dim f As Form1 = Formulare.Form1
        f.alarmKanal1 = "no 0"
        ' Each case pairs a raw channel-3 value with its expected text: 1000 shows as ungültig,
        ' five digits are shown in Ω, and three digits in kΩ.
        For Each fall As String() In {({"1000", "ungültig"}), ({"12345", "12345 Ω"}), ({"180", "180 kΩ"})}
            f.messwertKanal3 = fall(0)
            Anzeigen(f)
            Assert.Equal(fall(1), f.tb_Messwert_Kanal3.Text)
        Next
    End Sub

    <Fact>
    Public Sub Anzeige_Kanal7Fehlercodes()
        Dim f As Form1 = Formulare.Form1
        f.alarmKanal1 = "no 0"
        For Each fall In {({"0", "kein Fehler"}, Color.LawnGreen), ({"30", "E/KE"}, Color.OrangeRed), ({"40", "L1/+,L2/-"}, Color.OrangeRed)}
            f.messwertKanal7 = fall.Item1(0)
            Anzeigen(f)
            Assert.Equal(fall.Item1(1), f.tb_Messwert_Kanal7.Text)
            Assert.Equal(fall.Item2, f.tb_Messwert_Kanal7.BackColor)
        Next
    End Sub

    <Fact>
    Public Sub Anzeige_StatusNachAusloeseverfahren()
        Dim f As Form1 = Formulare.Form1
        f.alarmKanal1 = "alarm 1"
        f.messwertKanal12 = "Ze 23"
        Anzeigen(f)
        Assert.Equal("Status: Ausgelöst über aktives Verfahren. Auslösewert = 23 kΩ", f.ToolStripStatusLabel1.Text)
        Assert.Equal(Color.OrangeRed, f.ToolStripStatusLabel1.BackColor)
        f.messwertKanal12 = "Une 200"
        Anzeigen(f)
        Assert.Equal("Status: Ausgelöst über passives Verfahren. Auslösewert = 200 V", f.ToolStripStatusLabel1.Text)
        f.alarmKanal1 = "no 0"
        Anzeigen(f)
        Assert.Equal("Status: kein Fehler im Netz.", f.ToolStripStatusLabel1.Text)
        Assert.Equal(Color.LawnGreen, f.ToolStripStatusLabel1.BackColor)
    End Sub

    <Fact>
    Public Sub Ueberwachung_GeraetSchweigt_SperrtEingabegruppen()
        Dim f As Form1 = Verbinden()
        Assert.True(Warten(Function() f.ToolStripStatusLabel1.Text = "Status: kein Fehler im Netz."))
        Control.CheckForIllegalCrossThreadCalls = True          'wie unter dem Debugger: Zugriff aus dem Überwachungsthread fällt auf
        AdresseSetzen(9)
        Assert.True(Warten(Function() f.ToolStripStatusLabel1.Text = "Keine Antwort vom Gerät", 8000))
        Assert.True(Warten(Function() Not f.GroupBox2.Enabled))
        Assert.False(f.GroupBox3.Enabled Or f.GroupBox5.Enabled Or f.GroupBox7.Enabled)
        Assert.True(f.GroupBox4.Enabled And f.GroupBox6.Enabled)
        Assert.Equal(Color.OrangeRed, f.ToolStripStatusLabel1.BackColor)

        AdresseSetzen(2)
        Assert.True(Warten(Function() f.GroupBox2.Enabled, 8000))
    End Sub
End Class
