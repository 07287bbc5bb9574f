' Stand-in for the OPC interop assembly OpcRcw.Da: the interfaces and structures of OPC DA that
' WindowsApplication1 uses. The server classes that implement them are in Server.vb.
Imports System.Runtime.InteropServices

Namespace OpcRcw.Da

    Public Enum OPCDATASOURCE
        OPC_DS_CACHE = 1
        OPC_DS_DEVICE = 2
    End Enum

    Public Module ResultCodeDa
        Public Const S_OK As Integer = 0
        Public Const E_FAIL As Integer = &H80004005
        Public Const E_UNKNOWNITEMID As Integer = &HC0040007
        Public Const E_INVALIDHANDLE As Integer = &HC0040001
    End Module

    <StructLayout(LayoutKind.Sequential)>
    Public Structure FILETIME
        Public dwLowDateTime As Integer
        Public dwHighDateTime As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Public Structure OPCITEMDEF
        <MarshalAs(UnmanagedType.LPWStr)> Public szItemID As String
        Public bActive As Integer
        Public hClient As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure OPCITEMRESULT
        Public hServer As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure OPCITEMSTATE
        Public ftTimeStamp As FILETIME
        Public wQuality As Short
        ''' <summary>
        ''' OPC DA holds the value as a VARIANT, and its item state also has a client handle and a
        ''' reserved word; here the value is marshalled as IUnknown.
        ''' </summary>
        <MarshalAs(UnmanagedType.IUnknown)> Public vDataValue As Object
    End Structure

    <ComVisible(True), Guid("39C13A4D-011E-11D0-9675-0020AFD8ADB3"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IOPCServer
        Sub AddGroup(<MarshalAs(UnmanagedType.LPWStr)> ByVal szName As String, ByVal bActive As Integer, ByVal dwRequestedUpdateRate As Integer,
                     ByVal hClientGroup As Integer, ByVal pTimeBias As IntPtr, ByVal pPercentDeadband As IntPtr, ByVal dwLCID As Integer,
                     <Out()> ByRef phServerGroup As Integer, <Out()> ByRef pRevisedUpdateRate As Integer, ByRef riid As Guid,
                     <Out(), MarshalAs(UnmanagedType.IUnknown)> ByRef ppUnk As Object)
        ''' <summary>
        ''' OPC DA also declares GetErrorString, GetGroupByName and GetStatus ahead of RemoveGroup,
        ''' which this stub leaves out.
        ''' </summary>
        Sub RemoveGroup(ByVal hServerGroup As Integer, ByVal bForce As Integer)
    End Interface

    <ComVisible(True), Guid("39C13A50-011E-11D0-9675-0020AFD8ADB3"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IOPCGroupStateMgt
    End Interface

    <ComVisible(True), Guid("8E368666-D72E-4F78-87ED-647611C61C9F"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IOPCGroupStateMgt2
        Inherits IOPCGroupStateMgt
    End Interface

    <ComVisible(True), Guid("39C13A54-011E-11D0-9675-0020AFD8ADB3"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IOPCItemMgt
        Sub AddItems(ByVal dwCount As Integer, <MarshalAs(UnmanagedType.LPArray, SizeParamIndex:=0)> ByVal pItemArray() As OPCITEMDEF,
                     <Out()> ByRef ppAddResults As IntPtr, <Out()> ByRef ppErrors As IntPtr)
    End Interface

    <ComVisible(True), Guid("39C13A52-011E-11D0-9675-0020AFD8ADB3"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IOPCSyncIO
        Sub Read(ByVal dwSource As OPCDATASOURCE, ByVal dwCount As Integer, <MarshalAs(UnmanagedType.LPArray, SizeParamIndex:=1)> ByVal phServer() As Integer,
                 <Out()> ByRef ppItemValues As IntPtr, <Out()> ByRef ppErrors As IntPtr)
        Sub Write(ByVal dwCount As Integer, <MarshalAs(UnmanagedType.LPArray, SizeParamIndex:=0)> ByVal phServer() As Integer,
                  <MarshalAs(UnmanagedType.LPArray, SizeParamIndex:=0)> ByVal pItemValues() As Object, <Out()> ByRef ppErrors As IntPtr)
    End Interface

    <ComVisible(True), Guid("39C13A70-011E-11D0-9675-0020AFD8ADB3"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IOPCDataCallback
        Sub OnDataChange(ByVal dwTransid As Integer, ByVal hGroup As Integer, ByVal hrMasterquality As Integer, ByVal hrMastererror As Integer,
                         ByVal dwCount As Integer, ByVal phClientItems() As Integer, ByVal pvValues() As Object,
                         ByVal pwQualities() As Short, ByVal pftTimeStamps() As FILETIME, ByVal pErrors() As Integer)
        Sub OnReadComplete(ByVal dwTransid As Integer, ByVal hGroup As Integer, ByVal hrMasterquality As Integer, ByVal hrMastererror As Integer,
                           ByVal dwCount As Integer, ByVal phClientItems() As Integer, ByVal pvValues() As Object,
                           ByVal pwQualities() As Short, ByVal pftTimeStamps() As FILETIME, ByVal pErrors() As Integer)
        Sub OnWriteComplete(ByVal dwTransid As Integer, ByVal hGroup As Integer, ByVal hrMastererr As Integer,
                            ByVal dwCount As Integer, ByVal pClienthandles() As Integer, ByVal pErrors() As Integer)
        Sub OnCancelComplete(ByVal dwTransid As Integer, ByVal hGroup As Integer)
    End Interface

End Namespace
