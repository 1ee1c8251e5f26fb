' Stand-in of the insulation monitoring device (no part of the program). This machine has no such
' device, so this console program plays it on one end of a socat pty pair while the program opens
' the other end. It keeps a plain device state (thresholds of the 12 channels, measured values,
' parameter lock, device fault, clock) and computes every answer from it.
'
' Start options, each name=value: port (its end of the pair, default /tmp/ttyGeraet), adresse
' (bus address, default 2), sperre (1 = parameter lock on), fehler (device-fault code of channel 7:
' 0, 30 or 40), val1 ... val12 (measured values: 1 Ze kOhm, 2 and 6 nF, 3 Re kOhm, 8 U N-PE V,
' 10 and 11 degrees C).
' Each frame it takes is ":;0" & address & ":" & command [& " " & value] & "&" & checksum & CR.
' A frame for another address or with a wrong checksum is ignored. Each answer is
' ":;001:" & body & "&" & checksum & CR & LF.
Module Geraet

    ReadOnly Standardwerte As String() = {"", "25", "1", "180", "4", "0", "0", "0", "125", "15", "1", "1", "6"}

    Dim adresse As Integer = 2
    Dim sperre As Boolean = False
    Dim fehlercode As String = "0"
    Dim schwelle As String() = CType(Standardwerte.Clone(), String())
    Dim messwert As String() = {"", "120", "10", "180", "0", "0", "10", "0", "12", "0", "35", "30", "0"}
    Dim letzterKanal As Integer = 1
    Dim uhr As New Dictionary(Of String, String)

    Sub Main(ByVal args As String())
        Dim port As String = "/tmp/ttyGeraet"
        For Each arg As String In args
            Dim name As String = arg.Split("="c)(0)
            Dim wert As String = arg.Substring(name.Length + 1)
            Select Case name
                Case "port" : port = wert
                Case "adresse" : adresse = CInt(wert)
                Case "sperre" : sperre = (wert = "1")
                Case "fehler" : fehlercode = wert
                Case Else : messwert(CInt(name.Substring(3))) = wert
            End Select
        Next
        Console.WriteLine("Stand-in an {0}, Adresse {1}, Parametriersperre {2}, Gerätefehler {3}", port, adresse, If(sperre, "ein", "aus"), fehlercode)

        Using leitung As New FileStream(port, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            Dim rahmen As New StringBuilder
            Do
                Dim zeichen As Integer = leitung.ReadByte()
                If zeichen < 0 Then Exit Do
                If zeichen <> 13 Then
                    rahmen.Append(ChrW(zeichen))
                    Continue Do
                End If
                Dim antwort As String = Beantworten(rahmen.ToString())
                Console.WriteLine("{0}  ->  {1}", rahmen, If(antwort, "(ignoriert)"))
                rahmen.Clear()
                If antwort Is Nothing Then Continue Do
                Dim bytes As Byte() = Encoding.ASCII.GetBytes(antwort & vbCr & vbLf)
                leitung.Write(bytes, 0, bytes.Length)
                leitung.Flush()
            Loop
        End Using
    End Sub

    ''' <summary>The whole answer to one frame, or Nothing where the device stays silent.</summary>
    Function Beantworten(ByVal rahmen As String) As String
        Dim und As Integer = rahmen.IndexOf("&"c)
        Dim trenner As Integer = rahmen.IndexOf(":"c, 2)
        If Not rahmen.StartsWith(":;") OrElse und < 0 OrElse trenner < 0 OrElse trenner > und Then Return Nothing
        If Pruefsumme(rahmen.Substring(0, und + 1)) <> rahmen.Substring(und + 1) Then Return Nothing
        Dim ziel As Integer
        If Not Integer.TryParse(rahmen.Substring(2, trenner - 2), ziel) OrElse ziel <> adresse Then Return Nothing

        Dim befehl As String = rahmen.Substring(trenner + 1, und - trenner - 1)
        Dim wert As String = ""
        Dim leer As Integer = befehl.IndexOf(" "c)
        If leer >= 0 Then
            wert = befehl.Substring(leer + 1)
            befehl = befehl.Substring(0, leer)
        End If
        Dim koerper As String = Inhalt(befehl, wert)
        If koerper Is Nothing Then Return Nothing
        Dim antwort As String = ":;001:" & koerper & "&"
        Return antwort & Pruefsumme(antwort)
    End Function

    Function Inhalt(ByVal befehl As String, ByVal wert As String) As String
        Select Case befehl
            Case "IDNM?" : Return "Stand-in"
            Case "IDNV?" : Return " V1.0"
            Case "TRSH?"
                letzterKanal = CInt(Val(wert))
                Return "TRSH " & schwelle(letzterKanal)
            Case "TRSH", "TRSHE"
                If sperre Then Return befehl & " no"
                schwelle(letzterKanal) = wert
                Return befehl & " " & wert
            Case "VAL?" : Return "VAL " & messwert(CInt(Val(wert)))
            Case "ALM?"
                Select Case CInt(Val(wert))
                    Case 1 : Return If(AlarmAktiv(), "alarm 1", "no 0")
                    Case 8 : Return If(AlarmPassiv(), "alarm 8", "no 0")
                    Case 7 : Return If(fehlercode = "0", "no 0", "error " & fehlercode)
                    Case Else : Return "no 0"
                End Select
            Case "BTR?"
                If AlarmAktiv() Then Return "Ze " & messwert(1)
                If AlarmPassiv() Then Return "Une " & messwert(8)
                Return "no 0"
            Case "TIME", "YEAR", "DATE"
                uhr(befehl) = wert
                Return befehl & " " & wert
            Case "DEFLT"
                schwelle = CType(Standardwerte.Clone(), String())
                Return befehl
        End Select
        Return Nothing
    End Function

    ' Active method: alarm while Ze is below the channel-1 threshold Zan.
    Function AlarmAktiv() As Boolean
        Return Val(messwert(1)) < Val(schwelle(1))
    End Function

    ' Passive method: alarm while channel 8 is on and U N-PE reaches its threshold Uan.
    Function AlarmPassiv() As Boolean
        Return Val(schwelle(8)) <> 0 AndAlso Val(messwert(8)) >= Val(schwelle(8))
    End Function

    ' 256 minus the sum of the character codes (mod 256), written with printable characters
    ' only: each range gets its own prefix and offset.
    Function Pruefsumme(ByVal text As String) As String
        Dim summe As Integer = 256
        For Each c As Char In text
            summe = (summe - AscW(c) + 256) Mod 256
        Next
        Select Case summe
            Case Is < 56 : Return "dZ" & ChrW(summe + 66)
            Case Is < 65 : Return "zz" & ChrW(summe + 12)
            Case Is < 122 : Return ChrW(summe).ToString()
            Case Is < 179 : Return "9" & ChrW(summe - 57)
            Case Is < 237 : Return "r" & ChrW(summe - 114)
            Case Else : Return "VV" & ChrW(summe - 172)
        End Select
    End Function
End Module
