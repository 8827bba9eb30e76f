Imports System.Reflection

<Assembly: Apartment(Threading.ApartmentState.STA)>

' What a user does to the running programs: answers their modal windows, clicks and drags.
Friend Module Kullanici
    Public ReadOnly Videolar As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "tests", "videolar")

    ' Runs eylem and answers, in order, each modal window that the program opens meanwhile. A window
    ' that no answer is left for is closed, and the test fails.
    Sub Yanitla(ByVal eylem As Action, ByVal ParamArray cevaplar() As Action(Of Form))
        Dim kalan As New Queue(Of Action(Of Form))(cevaplar)
        Dim fazla As New List(Of String)
        Dim son As Form = Nothing
        Dim saat As New Timer With {.Interval = 100}
        AddHandler saat.Tick, Sub()
                                  Dim pencere As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(p) p.Modal AndAlso p IsNot son)
                                  If pencere Is Nothing Then Return
                                  son = pencere
                                  If kalan.Count > 0 Then
                                      kalan.Dequeue()(pencere)
                                  Else
                                      fazla.Add(pencere.Text)
                                      pencere.Close()
                                  End If
                              End Sub
        saat.Start()
        Try
            eylem()
        Finally
            saat.Dispose()
        End Try
        Assert.That(fazla, [Is].Empty, "unexpected windows")
        Assert.That(kalan, [Is].Empty, "windows that never opened")
    End Sub

    ' Types the paths into a file dialog's name box and presses Open or Save.
    Function DosyaSec(ByVal ParamArray yollar() As String) As Action(Of Form)
        Return Sub(p)
                   Dim ad As ComboBox = p.Controls.OfType(Of ComboBox)().First(Function(k) k.DropDownStyle = ComboBoxStyle.DropDown)
                   ad.Text = If(yollar.Length = 1, yollar(0), String.Join(" ", yollar.Select(Function(y) """" & y & """")))
                   p.AcceptButton.PerformClick()
               End Sub
    End Function

    ' Reads a message box's text into mesajlar and presses OK.
    Function Mesaj(ByVal mesajlar As List(Of String)) As Action(Of Form)
        Return Sub(p)
                   mesajlar.Add(CStr(p.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p)))
                   p.AcceptButton.PerformClick()
               End Sub
    End Function

    ' Raises a control's own event handler, as the mouse does: "OnClick", "OnMouseDown", ...
    Sub Olay(ByVal c As Control, ByVal ad As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(ad, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ' Where Fidyo writes its movies and playlist: the user's own application data folder.
    Function Yerel(ByVal ad As String) As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "fidyo", ad)
    End Function

    Sub Dil(ByVal kod As String)
        File.Copy("/fidyo/diller/" & kod & ".xml", "/fidyo/dil.xml", True)
    End Sub
End Module

' Installs once, with the setup's own window, what the tests of Fidyo need: /fidyo and its language
' files. Each test closes the windows it left open.
<SetUpFixture>
Public Class Kurulum
    <OneTimeSetUp>
    Public Sub Kur()
        Dim kurulum As New fidyo_setup.Form1
        kurulum.Show()
        kurulum.Dispose()
    End Sub
End Class
