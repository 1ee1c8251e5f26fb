''' <summary>
''' Log appends timestamped lines to Form1's log box and scrolls to the newest one, while GetEinheit
''' returns the text between square brackets in Form1's standard label.
''' </summary>
Module UICom

    Public Sub Log(ByVal Text As String)
        Dim SysTime As String = DateTime.Now
        Form1.tb_Log.Text &= SysTime & ": " & Text & ControlChars.CrLf
        ' Putting the caret at the end of the text makes ScrollToCaret bring the newest entry into
        ' view.
        Form1.tb_Log.Select(Form1.tb_Log.Text.Length, 0)
        Form1.tb_Log.ScrollToCaret()
    End Sub
    Public Function GetEinheit()
        Dim Pos1 As Byte
        Dim Pos2 As Byte
        Dim strEinheit As String = ""

        Try


            ' A bracket position past 255 overflows the Byte variables, and the Catch then returns
            ' an empty unit.
            Pos1 = InStr(Form1.lbl_Standard.Text, "[", CompareMethod.Binary)
            Pos2 = InStr(Form1.lbl_Standard.Text, "]", CompareMethod.Binary)
            ' "Std [V]" gives Pos1=5, Pos2=7, unit "V"; without "]" Mid throws and the unit is empty.
            strEinheit = Mid(Form1.lbl_Standard.Text, Pos1 + 1, Pos2 - Pos1 - 1)

        Catch ex As Exception
            strEinheit = ""
        End Try
        Return strEinheit

    End Function

End Module
