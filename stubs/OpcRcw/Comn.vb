' Stand-in for the OPC interop assembly OpcRcw.Comn: the connection point interfaces through
' which an OPC group calls its client's IOPCDataCallback.
Imports System.Runtime.InteropServices

Namespace OpcRcw.Comn

    <ComVisible(True), Guid("B196B284-BAB4-101A-B69C-00AA00341D07"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IConnectionPointContainer
        Sub FindConnectionPoint(ByRef riid As Guid, <Out()> ByRef ppCP As IConnectionPoint)
    End Interface

    <ComVisible(True), Guid("B196B286-BAB4-101A-B69C-00AA00341D07"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IConnectionPoint
        Sub Advise(<MarshalAs(UnmanagedType.IUnknown)> ByVal pUnkSink As Object, <Out()> ByRef pdwCookie As Integer)
        Sub Unadvise(ByVal dwCookie As Integer)
    End Interface

End Namespace
