Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports garriLin.Interop
Imports Xunit

Public Class HelloWorldFormTests

    <Fact>
    Public Sub ButtonHandsTypedTextToTheHostsSampleEventHandler()
        Dim received As String = Nothing
        Using form As New HelloWorldForm()
            AddHandler form.SampleEvent, Sub(text) received = text
            ' Show makes the button selectable, which PerformClick requires before it raises
            ' Click.
            form.Show()
            ' Single assumes the form holds exactly one TextBox and one Button as direct children.
            form.Controls.OfType(Of TextBox)().Single().Text = "Hello host"
            form.Controls.OfType(Of Button)().Single().PerformClick()
        End Using
        Assert.Equal("Hello host", received)

        ' The host binds events by name through this source interface, so every sink method must
        ' have a .NET event with the same name.
        Dim source = GetType(HelloWorldForm).GetCustomAttributes(GetType(ComSourceInterfacesAttribute), False).Cast(Of ComSourceInterfacesAttribute)().Single()
        Assert.Equal(GetType(IHelloWorldFormEventSink).FullName, source.Value)
        For Each method In GetType(IHelloWorldFormEventSink).GetMethods()
            Assert.NotNull(GetType(HelloWorldForm).GetEvent(method.Name))
        Next
    End Sub
End Class
