<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the program's default forms of the test thread, the connection to the
''' stand-in (port from GERAET_PORT) and the cleanup after each test.
''' </summary>
Public MustInherit Class Hilfe
    Implements IDisposable

    Protected Shared ReadOnly Port As String = If(Environment.GetEnvironmentVariable("GERAET_PORT"), "/dev/ttyUSB0")

    Friend Shared ReadOnly Property Formulare As Global.iso1685FR_Set_v2.My.MyProject.MyForms
        Get
            Return Global.iso1685FR_Set_v2.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Shows the default Form1 and connects it as the user does, at address 2.</summary>
    Protected Shared Function Verbinden() As Form1
        Dim f As Form1 = Formulare.Form1
        f.Show()
        f.cb_COMPort.Text = Port
        f.cb_Adresse.Value = 2
        f.btn_Verbinden.PerformClick()
        Assert.True(f.Verbunden)
        Return f
    End Function

    ''' <summary>Lets the form's message loop run until the condition holds or the time is up.</summary>
    Protected Shared Function Warten(ByVal bedingung As Func(Of Boolean), Optional ByVal ms As Integer = 5000) As Boolean
        Dim ende As Date = Now.AddMilliseconds(ms)
        While Not bedingung() AndAlso Now < ende
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return bedingung()
    End Function

    ''' <summary>The bus address BMS sends to; only Verbinden sets it in the program.</summary>
    Protected Shared Sub AdresseSetzen(ByVal adresse As Byte)
        GetType(Form1).Assembly.GetType("iso1685FR_Set_v2.BMS").GetField("Adresse", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, adresse)
    End Sub

    ''' <summary>
    ''' Answers the next modal question or dialog as the user does: a timer, started before the
    ''' click, finds the modal form and clicks its button with the given text.
    ''' </summary>
    Protected Shared Sub Antworten(ByVal knopfText As String)
        Dim uhr As New Timer With {.Interval = 200}
        AddHandler uhr.Tick, Sub()
                                 For Each formular As Form In Application.OpenForms
                                     If Not formular.Modal Then Continue For
                                     Dim knopf As Button = KnopfSuchen(formular, knopfText)
                                     If knopf IsNot Nothing Then
                                         uhr.Dispose()
                                         knopf.PerformClick()
                                         Exit For
                                     End If
                                 Next
                             End Sub
        uhr.Start()
    End Sub

    Private Shared Function KnopfSuchen(ByVal behaelter As Control, ByVal knopfText As String) As Button
        For Each c As Control In behaelter.Controls
            If TypeOf c Is Button AndAlso c.Text = knopfText Then Return c
            Dim innen As Button = KnopfSuchen(c, knopfText)
            If innen IsNot Nothing Then Return innen
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim f As Form1 = Formulare.m_Form1
        If f IsNot Nothing AndAlso f.btn_Trennen.Enabled Then
            f.btn_Trennen.PerformClick()
            Warten(Function() False, 400)           'Überwachungsthread auslaufen lassen
        End If
        Control.CheckForIllegalCrossThreadCalls = False
        Formulare.Form1 = Nothing
        Formulare.StartUp = Nothing
        BMS.Trennen()
    End Sub
End Class
