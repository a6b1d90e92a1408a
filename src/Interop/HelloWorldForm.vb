Imports System.Runtime.InteropServices


Namespace Interop
<ComVisible(True)>
<ComSourceInterfaces(GetType(IHelloWorldFormEventSink))>
Public Class HelloWorldForm

    ''' <summary>
    ''' Name and parameters are those of IHelloWorldFormEventSink.SampleEvent, which the host binds by name.
    ''' </summary>
    Public Event SampleEvent(ByVal sampleEventText As String)

    Private Sub SendButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SendButton.Click
        RaiseEvent SampleEvent(Me.SampleTextBox.Text)
    End Sub
End Class
End Namespace
