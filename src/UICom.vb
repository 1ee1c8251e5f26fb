Module UICom

    Public Sub Log(ByVal Text As String)
        Dim SysTIme As String = DateTime.Now
        Form1.tb_Log.Text &= SysTIme & ": " & Text & ControlChars.CrLf
        ' Caret to the end, so the newest entry scrolls into view.
        Form1.tb_Log.Select(Form1.tb_Log.Text.Length, 0)
        Form1.tb_Log.ScrollToCaret()
    End Sub
    Public Function GetEinheit()
        Dim d As Byte
        Dim g As Byte
        Dim strEinheit As String = ""

        Try


            d = InStr(Form1.lbl_Standard.Text, "[", CompareMethod.Binary)
            g = InStr(Form1.lbl_Standard.Text, "]", CompareMethod.Binary)
            ' "Std [V]" gives d=5, g=7, unit "V"; without "]" Mid throws and the unit is empty.
            strEinheit = Mid(Form1.lbl_Standard.Text, d + 1, g - d - 1)

        Catch ex As Exception
            strEinheit = ""
        End Try
        Return strEinheit

    End Function

End Module
