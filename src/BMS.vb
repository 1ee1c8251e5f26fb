' Talks to one device over a serial port at the address taken from Form1.Adresse. Verbinden sets
' up and opens the shared port, runs Validierung and then reads the device name and version. Every
' command goes through Senden, which builds the frame with the address prefix and a
' ChecksummeBerechnen suffix, writes it, reads one reply line and returns that line, "" or "-/-".
' ReturnAntwortFilter and ReturnDataFilter cut the payload out of a reply. Verbinden must succeed
' before Senden can reach the device.
Imports System.IO.Ports
Imports System.Threading

Module BMS
    Dim MyComPort As New SerialPort
    Public stopSenden As Boolean
    ''' <summary>
    ''' The address is read when the module starts and read again in Verbinden, so a changed address
    ''' only takes effect after reconnecting.
    ''' </summary>
    Dim Adresse As Byte = Form1.Adresse
    Public devName As String
    Public devVersion As String

    Public Function Verbinden(COMPort As String)
        Adresse = Form1.Adresse
        ' Clears stopSenden so that Senden writes to the port again.
        stopSenden = False
        With MyComPort
            .BaudRate = 9600
            .DataBits = 7
            .StopBits = StopBits.One
            .Parity = Parity.Even
            .PortName = COMPort
            .ReadTimeout = 200
        End With

        Try
            MyComPort.Open()
            MyComPort.DiscardInBuffer()
            Thread.Sleep(150)
            If Validierung() = True Then
                Verbinden = True
                ' The IDNM? and IDNV? replies are reduced to the text from the seventh character
                ' up to the '&'.
                devName = ReturnAntwortFilter(Name())
                devVersion = ReturnAntwortFilter(Version())

            Else
                Verbinden = False
                MyComPort.Close()
                MsgBox("Es konnte keine Verbindung hergestellt werden.")
            End If
        Catch ex As Exception
            Trennen()                       'Port nach einem Fehler wieder freigeben
            MsgBox(ex.Message, MsgBoxStyle.OkCancel, "Fehler")
            Verbinden = False
        End Try

    End Function

    Public Sub DatumUhrzeit()
        Dim Datum As Integer
        Dim Jahr As Integer
        Dim Monat As String = DateTime.Now.Month
        If Monat.Length = 1 Then Monat = "0" & Monat
        Dim lTag As String = DateTime.Now.Day
        ' The day is not padded and the month is, so 5 March gives "5" & "03" = 503 and 15
        ' November gives 1511.
        Datum = lTag & Monat
        Jahr = DateTime.Now.Year

        Dim Uhrzeit As String
        Uhrzeit = TimeOfDay.Hour.ToString
        ' Hour and minute are each padded to two digits, so 9:07 is sent as "0907".
        If Uhrzeit.Length = 1 Then Uhrzeit = "0" & Uhrzeit
        Dim Minuten As String = TimeOfDay.Minute.ToString
        If Minuten.Length = 1 Then Minuten = "0" & Minuten
        Uhrzeit = Uhrzeit & Minuten

        Senden("TIME", Uhrzeit, False)
        Senden("YEAR", Jahr, False)
        Senden("DATE", Datum, False)

        UICom.Log("Datum und Uhrzeit eingestellt.")

    End Sub

    Public Function Version()
        Version = Senden("IDNV?", "", False)
    End Function

    Public Function Name()
        Name = Senden("IDNM?", "", False)
    End Function


    Public Function Trennen()
        If MyComPort.IsOpen Then MyComPort.Close()
        Trennen = True

    End Function

    Public Function Validierung()
        MyComPort.DiscardInBuffer()
        Thread.Sleep(150)
        Dim check As String = If(MyComPort.BytesToRead > 0, MyComPort.ReadExisting, "")
        Dim TryDev As String
        Dim kennung As Boolean

        ' Bytes arriving within 150 ms, with nothing sent, mean another station is already
        ' sending, so the check fails without sending IDNM?.
        If check > "" Then
            kennung = False
            Validierung = False
            MsgBox("Master gefunden", MsgBoxStyle.Critical, "Fehler")
        Else
            kennung = True
        End If
        MyComPort.DiscardInBuffer()
        Thread.Sleep(50)

        If kennung Then
            TryDev = Senden("IDNM?", "", False)
            ' Validierung is True only when Senden returns a non-empty string, and it stays False
            ' when the reply is empty.
            If TryDev > "" Then Validierung = True
        End If

    End Function

    Public Function Senden(Befehl As String, Optional Value As String = "", Optional ShowLog As Boolean = True)
        Dim Adr As String
        Dim buff As String = ""
        Dim Befehlquersumme As String
        Dim KomplettBefehl As String
        ' The address is padded to three digits, so address 5 gives ":;005" and address 12 gives
        ' ":;012".
        If Adresse > 9 Then
            Adr = ":;0"
        Else
            Adr = ":;00"
        End If


        Select Case Value
            Case ""
                ' The checksum covers everything from ":;" through "&". Address 5 with IDNM? gives
                ' ":;005:IDNM?&", then the checksum and a CR.
                Befehlquersumme = ChecksummeBerechnen(Adr & Adresse & ":" & Befehl & "&")
                KomplettBefehl = Adr & Adresse & ":" & Befehl & "&" & Befehlquersumme & ControlChars.Cr
            Case Else
                Befehlquersumme = ChecksummeBerechnen(Adr & Adresse & ":" & Befehl & " " & Value & "&")
                KomplettBefehl = Adr & Adresse & ":" & Befehl & " " & Value & "&" & Befehlquersumme & ControlChars.Cr
        End Select
        Debug.Write(KomplettBefehl)

        ' While stopSenden is set, nothing is written, buff stays "" and Senden returns "".
        If Not stopSenden Then
            Try
                MyComPort.Write(KomplettBefehl)
                If ShowLog = True Then UICom.Log(KomplettBefehl)
                Thread.Sleep(50)
                ' ReadLine waits up to the 200 ms ReadTimeout. A timeout is swallowed, which
                ' leaves buff empty.
                buff = MyComPort.ReadLine
                If ShowLog = True Then UICom.Log(buff)
                If ShowLog = True Then Form1.lbl_Aktueller_Wert.Text = "Aktueller Wert: " & ReturnDataFilter(buff)
            Catch ex As TimeoutException

            Catch ex As InvalidOperationException
                MsgBox("COM-Port konnte nicht geöffnet werden", , "Fehler")

            Catch ex As OverflowException

            End Try
        End If

        Dim x As Char
        Dim quersumme As Integer
        For Each x In buff
            quersumme = quersumme + Asc(x)
        Next
        ' The sum of the reply's character codes is divided by 256 and rounded to an Integer. The
        ' reply is returned only if that quotient has one digit, meaning a sum up to 2431.
        ' Otherwise Senden returns "-/-".
        Dim div As Integer = quersumme / 256
        If div.ToString.Length = 1 Then

            Senden = buff
        Else
            Senden = "-/-"
        End If


    End Function

    Public Function ReturnAntwortFilter(ByVal ReturnData As String)
        Dim Pos1 As Byte = 6
        Dim Pos2 As Byte = InStr(ReturnData, "&")
        Try
            ' For "ABCDEFhello&", Pos2 is 12 and Mid takes 12-6-1 = 5 characters, giving "hello".
            ' If there is no '&' the subtraction fails, the error is swallowed and Nothing is
            ' returned.
            ReturnAntwortFilter = Mid(ReturnData, Pos1 + 1, CByte(Pos2 - Pos1) - 1)
        Catch ex As Exception

        End Try
    End Function

    Public Function ReturnDataFilter(ByVal ReturnData As String)
        Dim Pos1 As Byte
        Dim Pos2 As Byte

        Pos1 = InStr(ReturnData, " ")
        Pos2 = InStr(ReturnData, "&")

        Try
            ' For "X 12.5&Q", Pos1 is 2 and Pos2 is 7, so Mid(s, 3, 4) gives "12.5".
            ReturnDataFilter = Mid(ReturnData, Pos1 + 1, CByte(Pos2 - Pos1) - 1)
        Catch ex As Exception

        End Try

    End Function


    Public Function DiscardInBuffer()
        MyComPort.DiscardInBuffer()
        DiscardInBuffer = True
    End Function

    Public Function ChecksummeBerechnen(ByVal Command As String)
        Dim asciiInt As Integer
        Dim quersumme As Integer
        Dim x As Integer
        Dim Items As String = ""
        ' Starts at 256 and subtracts each character code, adding 256 whenever the value goes
        ' below zero. This keeps it in 0–255, and it stays 256 only for an empty command.
        quersumme = 256

        For x = 1 To Len(Command)
            asciiInt = Asc(Mid(Command, x, 1))
            quersumme = quersumme - asciiInt
            If quersumme < 0 Then quersumme = 256 + quersumme
        Next

        ' Maps the value to printable characters by range. For the command "A", 256-65 = 191,
        ' which falls in 179–236, giving "r" & Chr(77) = "rM".
        If quersumme < 56 Then
            Items = "dZ" & Chr(quersumme + 66)
        ElseIf quersumme > 55 And quersumme < 65 Then
            Items = "zz" & Chr(quersumme + 12)
        ElseIf quersumme > 64 And quersumme < 122 Then
            Items = Chr(quersumme)
        ElseIf quersumme > 121 And quersumme < 179 Then
            Items = "9" & Chr(quersumme - 57)
        ElseIf quersumme > 178 And quersumme < 237 Then
            Items = "r" & Chr(quersumme - 114)
        ElseIf quersumme > 236 And quersumme < 257 Then
            Items = "VV" & Chr(quersumme - 172)
        End If

        ChecksummeBerechnen = Items
    End Function
End Module
