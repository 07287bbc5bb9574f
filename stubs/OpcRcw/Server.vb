' Stand-in for the OPC DA servers RW.SERVER32.6 and RW.SERVER64.6. Their items are the tags of the
' stand-in data server (stubs/IPServer on 127.0.0.1, port 3000), reached through ActiveX.TagLink
' as the IPLink control reaches them. An active group calls its clients' OnDataChange with the
' values that changed, once per update period.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports ActiveX

Namespace OpcRcw.Da

    <ProgId("RW.SERVER32.6")>
    Public Class Server32
        Inherits OpcServer
    End Class

    <ProgId("RW.SERVER64.6")>
    Public Class Server64
        Inherits OpcServer
    End Class

    Public Class OpcServer
        Implements IOPCServer

        Public Shared NetworkParam As String = ",3000"
        Private ReadOnly mvGroups As New Dictionary(Of Integer, OpcGroup)
        Private mvLastHandle As Integer

        Public Sub AddGroup(ByVal szName As String, ByVal bActive As Integer, ByVal dwRequestedUpdateRate As Integer,
                            ByVal hClientGroup As Integer, ByVal pTimeBias As IntPtr, ByVal pPercentDeadband As IntPtr, ByVal dwLCID As Integer,
                            ByRef phServerGroup As Integer, ByRef pRevisedUpdateRate As Integer, ByRef riid As Guid,
                            ByRef ppUnk As Object) Implements IOPCServer.AddGroup
            ' The group name, time bias, deadband and locale are ignored, and the group object is
            ' returned whatever riid asks for, unlike OPC DA, where these set the group's state
            ' and interface.
            Dim group As New OpcGroup(TagLink.Open(NetworkParam), bActive <> 0, Math.Max(dwRequestedUpdateRate, 10))
            mvLastHandle += 1
            mvGroups.Add(mvLastHandle, group)
            phServerGroup = mvLastHandle
            pRevisedUpdateRate = group.UpdateRate
            ppUnk = group
        End Sub

        Public Sub RemoveGroup(ByVal hServerGroup As Integer, ByVal bForce As Integer) Implements IOPCServer.RemoveGroup
            If Not mvGroups.ContainsKey(hServerGroup) Then
                Throw New COMException("No such group", E_INVALIDHANDLE)
            End If
            ' bForce is ignored and the group is closed at once, whereas OPC DA keeps a group that
            ' is still referenced when bForce is false and returns OPC_S_INUSE.
            mvGroups(hServerGroup).Close()
            mvGroups.Remove(hServerGroup)
        End Sub
    End Class

    Public Class OpcGroup
        Implements IOPCGroupStateMgt2, IOPCItemMgt, IOPCSyncIO, Comn.IConnectionPointContainer, Comn.IConnectionPoint

        Private Const QualityGood As Short = &HC0
        Public ReadOnly UpdateRate As Integer
        Private ReadOnly mvLink As TagLink
        Private ReadOnly mvActive As Boolean
        Private ReadOnly mvTimer As Timer
        Private ReadOnly mvTags As New List(Of String)
        Private ReadOnly mvClients As New List(Of Integer)
        Private ReadOnly mvValues As New Dictionary(Of String, Object)
        Private ReadOnly mvChanged As New List(Of String)
        Private ReadOnly mvSinks As New Dictionary(Of Integer, IOPCDataCallback)
        Private mvLastCookie As Integer

        Public Sub New(ByVal link As TagLink, ByVal active As Boolean, ByVal updateRate As Integer)
            mvLink = link
            mvActive = active
            Me.UpdateRate = updateRate
            AddHandler mvLink.ValueArrived, AddressOf OnValue
            mvTimer = New Timer(AddressOf OnTimer, Nothing, updateRate, updateRate)
        End Sub

        Public Sub Close()
            mvTimer.Dispose()
            mvLink.Dispose()
        End Sub

        Private Sub OnValue(ByVal link As TagLink, ByVal tag As String, ByVal value As Object, ByVal good As Boolean)
            SyncLock mvValues
                mvValues(tag) = value
                If good AndAlso Not mvChanged.Contains(tag) Then mvChanged.Add(tag)
            End SyncLock
        End Sub

        ''' <summary>Sends the values that changed since the last period to every advised client.</summary>
        Private Sub OnTimer(ByVal state As Object)
            Dim clientHandles As New List(Of Integer), values As New List(Of Object)
            SyncLock mvValues
                If Not mvActive Then mvChanged.Clear()
                For Each tag As String In mvChanged
                    For i As Integer = 0 To mvTags.Count - 1
                        If mvTags(i) = tag Then
                            clientHandles.Add(mvClients(i))
                            values.Add(mvValues(tag))
                        End If
                    Next
                Next
                mvChanged.Clear()
            End SyncLock
            If clientHandles.Count = 0 Then Exit Sub
            Dim count As Integer = clientHandles.Count
            Dim qualities(count - 1) As Short, times(count - 1) As FILETIME, errors(count - 1) As Integer
            For i As Integer = 0 To count - 1
                qualities(i) = QualityGood
                times(i) = Now()
            Next
            For Each sink As IOPCDataCallback In Sinks()
                ' hGroup is passed as 0 rather than the client group handle given to AddGroup, and
                ' every item is reported with good quality and no error, which OPC DA does not
                ' require.
                sink.OnDataChange(0, 0, S_OK, S_OK, count, clientHandles.ToArray(), values.ToArray(), qualities, times, errors)
            Next
        End Sub

        Private Function Sinks() As List(Of IOPCDataCallback)
            SyncLock mvSinks
                Return New List(Of IOPCDataCallback)(mvSinks.Values)
            End SyncLock
        End Function

        Private Shared Function Now() As FILETIME
            Dim time() As Byte = BitConverter.GetBytes(DateTime.Now.ToFileTime())
            Return New FILETIME With {.dwLowDateTime = BitConverter.ToInt32(time, 0), .dwHighDateTime = BitConverter.ToInt32(time, 4)}
        End Function

        Private Shared Function ToCoTaskMem(ByVal errors() As Integer) As IntPtr
            Dim memory As IntPtr = Marshal.AllocCoTaskMem(4 * Math.Max(errors.Length, 1))
            Marshal.Copy(errors, 0, memory, errors.Length)
            Return memory
        End Function

        Private Shared Function ToCoTaskMem(Of T)(ByVal items As T()) As IntPtr
            Dim size As Integer = Marshal.SizeOf(GetType(T))
            Dim memory As IntPtr = Marshal.AllocCoTaskMem(size * Math.Max(items.Length, 1))
            For i As Integer = 0 To items.Length - 1
                Marshal.StructureToPtr(items(i), memory + i * size, False)
            Next
            Return memory
        End Function

        ''' <summary>An item is a tag that the data server holds; its server handle is its
        ''' index in this group plus one.</summary>
        Public Sub AddItems(ByVal dwCount As Integer, ByVal pItemArray() As OPCITEMDEF, ByRef ppAddResults As IntPtr, ByRef ppErrors As IntPtr) Implements IOPCItemMgt.AddItems
            Dim results(dwCount - 1) As OPCITEMRESULT, errors(dwCount - 1) As Integer
            For i As Integer = 0 To dwCount - 1
                Dim value As Object = Nothing, message As String = Nothing
                If mvLink.Read(pItemArray(i).szItemID, value, message) Then
                    SyncLock mvValues
                        mvTags.Add(pItemArray(i).szItemID)
                        mvClients.Add(pItemArray(i).hClient)
                        results(i).hServer = mvTags.Count
                    End SyncLock
                    If pItemArray(i).bActive <> 0 Then mvLink.Subscribe(pItemArray(i).szItemID)
                Else
                    errors(i) = E_UNKNOWNITEMID
                End If
            Next
            ppAddResults = ToCoTaskMem(results)
            ppErrors = ToCoTaskMem(errors)
        End Sub

        Private Function TagOf(ByVal hServer As Integer) As String
            If hServer < 1 OrElse hServer > mvTags.Count Then Return Nothing
            Return mvTags(hServer - 1)
        End Function

        Public Sub Read(ByVal dwSource As OPCDATASOURCE, ByVal dwCount As Integer, ByVal phServer() As Integer, ByRef ppItemValues As IntPtr, ByRef ppErrors As IntPtr) Implements IOPCSyncIO.Read
            Dim states(dwCount - 1) As OPCITEMSTATE, errors(dwCount - 1) As Integer
            For i As Integer = 0 To dwCount - 1
                Dim tag As String = TagOf(phServer(i)), message As String = Nothing
                If tag Is Nothing Then
                    errors(i) = E_INVALIDHANDLE
                ElseIf dwSource = OPCDATASOURCE.OPC_DS_CACHE AndAlso mvValues.ContainsKey(tag) Then
                    states(i).vDataValue = mvValues(tag)
                ElseIf Not mvLink.Read(tag, states(i).vDataValue, message) Then
                    errors(i) = E_FAIL
                End If
                states(i).wQuality = QualityGood
                states(i).ftTimeStamp = Now()
            Next
            ppItemValues = ToCoTaskMem(states)
            ppErrors = ToCoTaskMem(errors)
        End Sub

        Public Sub Write(ByVal dwCount As Integer, ByVal phServer() As Integer, ByVal pItemValues() As Object, ByRef ppErrors As IntPtr) Implements IOPCSyncIO.Write
            Dim errors(dwCount - 1) As Integer
            For i As Integer = 0 To dwCount - 1
                Dim tag As String = TagOf(phServer(i)), message As String = Nothing
                If tag Is Nothing Then
                    errors(i) = E_INVALIDHANDLE
                ElseIf Not mvLink.Write(tag, pItemValues(i), message) Then
                    errors(i) = E_FAIL
                End If
            Next
            ppErrors = ToCoTaskMem(errors)
        End Sub

        Public Sub FindConnectionPoint(ByRef riid As Guid, ByRef ppCP As Comn.IConnectionPoint) Implements Comn.IConnectionPointContainer.FindConnectionPoint
            ' An unknown interface gives a null connection point and no error, whereas COM's
            ' FindConnectionPoint fails with CONNECT_E_NOCONNECTION.
            ppCP = If(riid = GetType(IOPCDataCallback).GUID, Me, Nothing)
        End Sub

        Public Sub Advise(ByVal pUnkSink As Object, ByRef pdwCookie As Integer) Implements Comn.IConnectionPoint.Advise
            SyncLock mvSinks
                mvLastCookie += 1
                ' A sink that is not an IOPCDataCallback makes the cast throw
                ' InvalidCastException, where COM's Advise returns CONNECT_E_CANNOTCONNECT.
                mvSinks.Add(mvLastCookie, CType(pUnkSink, IOPCDataCallback))
                pdwCookie = mvLastCookie
            End SyncLock
        End Sub

        Public Sub Unadvise(ByVal dwCookie As Integer) Implements Comn.IConnectionPoint.Unadvise
            SyncLock mvSinks
                mvSinks.Remove(dwCookie)
            End SyncLock
        End Sub
    End Class

End Namespace
