' Defines a COM-visible interface with one method that takes a string.
Imports System.Runtime.InteropServices


Namespace Interop
<ComVisible(True)>
<InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
Public Interface IHelloWorldFormEventSink

    Sub SampleEvent(ByVal sampleEventText As String)
End Interface
End Namespace
