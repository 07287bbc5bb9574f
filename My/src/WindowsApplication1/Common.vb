' Wraps an OPC Data Access server reached over COM: it connects by ProgID, creates one group,
' registers itself as that group's data callback sink, and offers synchronous item add, read and
' write. FnConnect creates the server and calls FnAddGroup, which creates the group, finds its
' IOPCDataCallback connection point and then advises. FnAddItem, FnSyncRead and FnSyncWrite all go
' through the group held in mvOPCGroup, so they need a completed connect first. Server callbacks
' arrive in the On* methods and are raised again as .NET events. Results come back as unmanaged
' arrays allocated by the server, which the methods walk by pointer and free, and each method
' turns an exception into a False result.
Imports OpcRcw.Da
Imports OpcRcw.Comn
Imports System.Runtime.InteropServices

Namespace WindowsApplication1
Public Class Common
    Implements IOPCDataCallback
    Private mvOPCServer As IOPCServer
    Private mvOPCGroup As IOPCGroupStateMgt
    Private mvOPCGroup2 As IOPCGroupStateMgt2
    Private mvOPCItem As IOPCItemMgt
    Private mvOPCConnPointCntnr As IConnectionPointContainer
    Private mvOPCConnPoint As IConnectionPoint
    ''' <summary>
    ''' Server handle of the group from AddGroup. Zero means no group exists, and both FnAddGroup
    ''' and FnDisConnect test that before calling RemoveGroup.
    ''' </summary>
    Private mviServerGroup As Integer
    ''' <summary>
    ''' Cookie returned by Advise. SbUnadvise needs it to detach this object and then resets it to
    ''' zero.
    ''' </summary>
    Private mviCallBackConnection As Integer
    ''' <summary>
    ''' Set only after the group is created and advised, and cleared by FnDisConnect even when
    ''' cleanup throws.
    ''' </summary>
    Private mvbConnect As Boolean
    Private mvbAdvise As Boolean
    ''' <summary>
    ''' When True, each caught exception is shown in a message box; otherwise failures appear only
    ''' as a False return.
    ''' </summary>
    Private mvDebugMsgFlg As Boolean = False
    ''' <summary>
    ''' Read once, when FnAddGroup creates the group, so it must be set before FnConnect. The
    ''' conversion gives -1 for True and 0 for False.
    ''' </summary>
    Public mvCheckState As Boolean = False
    Private Const mcOPCGroupName As String = ""

    'Asynchronous callback events
    Public Event ReadComplete(ByVal vwTransID As Integer, ByVal vItemCount As Integer, ByVal vClientHds() As Integer, _
                      ByVal vValues() As Object, ByVal vFtTimeStamps() As OpcRcw.Da.FILETIME, ByVal vQualities() As Short, _
                      ByVal vPErrors() As Integer)

    Public Event DataChange(ByVal vwTransID As Integer, ByVal vItemCount As Integer, ByVal vClientHds() As Integer, _
                    ByVal vValues() As Object, ByVal vftTimeStamps() As OpcRcw.Da.FILETIME, ByVal vwQualities() As Short, _
                    ByVal vpErrors() As Integer)

    Public Event WriteComplete(ByVal vwTransID As Integer, ByVal viItemCount As Integer, ByVal viClientHds() As Integer, _
                ByVal vpErrors() As Integer)

    Public Event CancelComplete(ByVal vwTransID As Integer)

    Sub OnReadComplete(ByVal vdwTransid As Integer, ByVal vHGroup As Integer, ByVal vHrMasterquality As Integer, ByVal vHrMastererror As Integer, _
                       ByVal vDwCount As Integer, ByVal vPhClientItems() As Integer, ByVal vPvValues() As Object, _
                       ByVal vPwQualities() As Short, ByVal vPftTimeStamps() As OpcRcw.Da.FILETIME, ByVal vPErrors() As Integer) Implements IOPCDataCallback.OnReadComplete

        ' Arguments are passed on in the event's order, which puts timestamps before qualities,
        ' the reverse of the callback's parameters. The group handle and master quality and error
        ' are dropped.
        RaiseEvent ReadComplete(vdwTransid, vDwCount, vPhClientItems, vPvValues, vPftTimeStamps, vPwQualities, vPErrors)
        ' Forces a full collection after every handler returns, so each callback also pays for a
        ' collection.
        GC.Collect()

    End Sub

    Sub OnDataChange(ByVal vDwTransid As Integer, ByVal vHGroup As Integer, ByVal vHrMasterquality As Integer, ByVal vHrMastererror As Integer, _
                        ByVal vDCount As Integer, ByVal vPhClientItems() As Integer, ByVal vPvValues() As Object, _
                        ByVal vPwQualities() As Short, ByVal vPftTimeStamps() As OpcRcw.Da.FILETIME, ByVal vPErrors() As Integer) Implements IOPCDataCallback.OnDataChange

        RaiseEvent DataChange(vDwTransid, vDCount, vPhClientItems, vPvValues, vPftTimeStamps, vPwQualities, vPErrors)
        GC.Collect()

    End Sub

    Sub OnWriteComplete(ByVal vDwTransid As Integer, ByVal vHGroup As Integer, ByVal vHrMastererr As Integer, _
                            ByVal vDwCount As Integer, ByVal vPhClientItems() As Integer, ByVal vPErrors() As Integer) Implements IOPCDataCallback.OnWriteComplete

        ' Only the per-item error codes are passed on. Write callbacks carry no values.
        RaiseEvent WriteComplete(vDwTransid, vDwCount, vPhClientItems, vPErrors)
        GC.Collect()

    End Sub

    Sub OnCancelComplete(ByVal vDdwTransid As Integer, ByVal vHGroup As Integer) Implements IOPCDataCallback.OnCancelComplete

        RaiseEvent CancelComplete(vDdwTransid)

    End Sub
    Function FnIsConnect() As Boolean

        Return mvbConnect

    End Function

    ''' <summary>
    ''' vSrvName is a COM ProgID. On a failed group setup the server object stays assigned and
    ''' mvbConnect stays False, so FnDisConnect can still release it.
    ''' </summary>
    Function FnConnect(ByVal vSrvName As String, ByVal vUpdateRate As Integer) As Boolean
        Dim blResult As Boolean = True

        ' A call while connected returns True without connecting again, even with a different
        ' vSrvName or update rate.
        If FnIsConnect() = True Then
            Return blResult
        End If

        Try
            ' CreateObject makes the server late-bound, and assigning it casts it to IOPCServer,
            ' so a ProgID whose object lacks that interface throws here.
            mvOPCServer = CreateObject(vSrvName)

            If FnAddGroup("", vUpdateRate) = False Then
                blResult = False
                Return blResult
            End If

            mvbConnect = True

        Catch ex As Exception
            If mvDebugMsgFlg = True Then
                MsgBox(ex.ToString())
            End If
            blResult = False

        End Try

        Return blResult

    End Function

    Function FnDisConnect() As Boolean
        Dim blResult As Boolean = True

        If mvOPCServer Is Nothing Then
            Return blResult
        End If

        Try
            ' Callbacks are stopped first, while the connection point still exists; only a
            ' completed FnConnect advised them. The group is then removed and its interfaces
            ' released, with the server released last, also after a connect that failed. Only COM
            ' objects are released; a server written in .NET is dropped like any object.
            If FnIsConnect() = True Then SbUnadvise()

            If mviServerGroup <> 0 Then
                mvOPCServer.RemoveGroup(mviServerGroup, 0)
                mviServerGroup = 0
            End If

            If Not (mvOPCGroup Is Nothing) Then
                If Marshal.IsComObject(mvOPCGroup) Then Marshal.ReleaseComObject(mvOPCGroup)
                mvOPCGroup = Nothing
            End If

            If Not (mvOPCGroup2 Is Nothing) Then
                If Marshal.IsComObject(mvOPCGroup2) Then Marshal.ReleaseComObject(mvOPCGroup2)
                mvOPCGroup2 = Nothing
            End If


            If Not (mvOPCConnPoint Is Nothing) Then
                If Marshal.IsComObject(mvOPCConnPoint) Then Marshal.ReleaseComObject(mvOPCConnPoint)
                mvOPCConnPoint = Nothing
            End If

            If Marshal.IsComObject(mvOPCServer) Then Marshal.ReleaseComObject(mvOPCServer)
            mvOPCServer = Nothing

        Catch ex As Exception
            If mvDebugMsgFlg = True Then
                MsgBox(ex.ToString())
            End If
            blResult = False

        End Try

        mvbConnect = False

        Return blResult

    End Function

    ''' <summary>
    ''' Creates the single group and obtains its callback connection point. Advising happens only
    ''' after both steps succeed, because SbAdvise needs mvOPCConnPoint.
    ''' </summary>
    Private Function FnAddGroup(ByVal vGrpName As String, ByVal vUpdateRate As Integer) As Boolean
        Dim blResult As Boolean = True
        Dim unused As Integer
        Dim LCID As Integer
        Dim itfGuid As Guid
        Dim activeFlg As Integer
        Dim ptrNull As IntPtr = Nothing

        activeFlg = 0
        LCID = &H4D2

        Try
            itfGuid = Marshal.GenerateGuidForType(GetType(IOPCGroupStateMgt))

            ' The server returns the group handle into mviServerGroup and the IOPCGroupStateMgt
            ' interface, requested by itfGuid, into mvOPCGroup.
            mvOPCServer.AddGroup(vGrpName, CType(mvCheckState, Integer), vUpdateRate, _
                                LCID, ptrNull, ptrNull, activeFlg, mviServerGroup, unused, _
                                itfGuid, mvOPCGroup)

            ' Casting the group queries it for IConnectionPointContainer, which throws if the
            ' server's group does not support callbacks.
            mvOPCConnPointCntnr = CType(mvOPCGroup, IConnectionPointContainer)
            itfGuid = Marshal.GenerateGuidForType(GetType(IOPCDataCallback))
            mvOPCConnPointCntnr.FindConnectionPoint(itfGuid, mvOPCConnPoint)

        Catch ex As Exception
            If mvDebugMsgFlg = True Then
                MsgBox(ex.ToString())
            End If

            ' A group that was created is removed again, as no callback can be advised on it.
            If mviServerGroup <> 0 Then mvOPCServer.RemoveGroup(mviServerGroup, 0)
            mviServerGroup = 0
            blResult = False

        End Try

        If blResult = True Then SbAdvise()

        Return blResult

    End Function

    ''' <summary>
    ''' vItemName, vClientHd and vServerHd are parallel arrays indexed from 0, and vServerHd must
    ''' already hold at least as many elements as vItemName. An item the server rejects keeps its
    ''' old vServerHd entry, and the method still returns True, so callers must check handles per
    ''' item.
    ''' </summary>
    Function FnAddItem(ByVal vItemName() As String, ByVal vClientHd() As Integer, ByRef vServerHd() As Integer) As Boolean

        Dim blResult As Boolean = True
        Dim i, itemCount As Integer
        Dim itemErrors() As Integer
        Dim wpCurrent As IntPtr
        Dim wpItemResult, wpItemError As IntPtr
        Dim pAddResult As OPCITEMRESULT = Nothing

        ' With names at indexes 0 to 2 this gives 3. That count sizes the definition and error
        ' arrays and is passed to AddItems.
        itemCount = UBound(vItemName) - LBound(vItemName) + 1

        Dim pItemDef(itemCount - 1) As OPCITEMDEF
        ReDim itemErrors(itemCount - 1)
        For i = LBound(vItemName) To UBound(vItemName)
            pItemDef(i).szItemID = vItemName(i)
            ' -1 is the COM True value, so each item is added active.
            pItemDef(i).bActive = -1
            pItemDef(i).hClient = vClientHd(i)
        Next i

        Try
            ' Assigning the group to IOPCItemMgt queries the COM object for that interface. Before
            ' a connect mvOPCGroup is Nothing, and AddItems then throws into the catch.
            mvOPCItem = mvOPCGroup
            mvOPCItem.AddItems(itemCount, pItemDef, wpItemResult, wpItemError)

            ' The server's error array holds one 32-bit code per item, and zero means success.
            Marshal.Copy(wpItemError, itemErrors, 0, itemCount)
            wpCurrent = wpItemResult
            For i = LBound(vItemName) To UBound(vItemName)
                pAddResult = Marshal.PtrToStructure(wpCurrent, GetType(OPCITEMRESULT))
                If itemErrors(i) = 0 Then
                    vServerHd(i) = pAddResult.hServer
                End If

                ' This walks the server's unmanaged OPCITEMRESULT array one struct at a time, so
                ' element i must match error entry itemErrors(i).
                wpCurrent = CType(wpCurrent.ToInt64() + Marshal.SizeOf(GetType(OPCITEMRESULT)), IntPtr)
            Next i

            Marshal.FreeCoTaskMem(wpItemResult)
            Marshal.FreeCoTaskMem(wpItemError)

        Catch ex As Exception
            If mvDebugMsgFlg = True Then
                MsgBox(ex.ToString())
            End If
            blResult = False

        End Try

        Erase pItemDef
        Erase itemErrors

        Return blResult

    End Function

    Sub SbAdvise()

        mvOPCConnPoint.Advise(Me, mviCallBackConnection)

    End Sub

    Sub SbUnadvise()

        mvOPCConnPoint.Unadvise(mviCallBackConnection)
        mviCallBackConnection = 0

    End Sub

    ''' <summary>
    ''' vValues, vTimeStamps and vQualities must be preallocated to the length of vServerHd. An
    ''' entry whose item fails keeps its previous value. vDataSource chooses between the server
    ''' cache and the device.
    ''' </summary>
    Function FnSyncRead(ByVal vDataSource As OPCDATASOURCE, ByVal vServerHd() As Integer, ByRef vValues() As Object, ByRef vTimeStamps() As DateTime, ByRef vQualities() As Short) As Boolean

        Dim blResult As Boolean = True
        Dim i, itemCount As Integer
        Dim itemErrors() As Integer
        Dim wpCurrent As IntPtr
        Dim wpItemState, wpItemError As IntPtr
        Dim pReadState As OPCITEMSTATE = Nothing

        itemCount = UBound(vServerHd) - LBound(vServerHd) + 1
        ReDim itemErrors(itemCount - 1)

        Try
            ' A local interface variable obtained from the group by cast, so no sync I/O reference
            ' outlives the call.
            Dim mvOPCSyncIO As IOPCSyncIO
            mvOPCSyncIO = mvOPCGroup
            mvOPCSyncIO.Read(vDataSource, itemCount, vServerHd, wpItemState, wpItemError)

            Marshal.Copy(wpItemError, itemErrors, 0, itemCount)

            wpCurrent = wpItemState

            For i = LBound(vServerHd) To UBound(vServerHd)
                pReadState = Marshal.PtrToStructure(wpCurrent, GetType(OPCITEMSTATE))

                If itemErrors(i) = 0 Then
                    vValues(i) = pReadState.vDataValue
                    ' The FILETIME halves are signed Integers. CLng sign-extends a negative low
                    ' half, so the mask restores its unsigned value: a low half of -1 becomes
                    ' 4294967295 before it is added to the shifted high half. FromFileTime then
                    ' converts to local time.
                    vTimeStamps(i) = DateTime.FromFileTime((CLng(pReadState.ftTimeStamp.dwHighDateTime) << 32) _
                                        + (CLng(pReadState.ftTimeStamp.dwLowDateTime) And &HFFFFFFFFL))
                    vQualities(i) = pReadState.wQuality
                End If
                ' Drops the managed copy of the value before the unmanaged one is destroyed.
                ' vValues(i) already holds its own reference.
                pReadState.vDataValue = Nothing
                ' The value that the server allocated in its array is freed with the array.
                Marshal.DestroyStructure(wpCurrent, GetType(OPCITEMSTATE))
                ' This steps to the next OPCITEMSTATE in the server array, keeping it aligned with
                ' itemErrors(i).
                wpCurrent = CType(wpCurrent.ToInt64() + Marshal.SizeOf(GetType(OPCITEMSTATE)), IntPtr)
            Next i

            Marshal.FreeCoTaskMem(wpItemState)
            Marshal.FreeCoTaskMem(wpItemError)

        Catch ex As Exception
            If mvDebugMsgFlg = True Then
                MsgBox(ex.ToString())
            End If
            blResult = False
        End Try

        Erase itemErrors
        GC.Collect()

        Return blResult

    End Function

    ''' <summary>
    ''' vValue must be parallel to vServerHd. The per-item error array is freed without being read,
    ''' so True means only that the Write call itself did not throw.
    ''' </summary>
    Function FnSyncWrite(ByVal vServerHd() As Integer, ByVal vValue() As Object) As Boolean
        Dim blResult As Boolean = True
        Dim itemCount As Integer
        Dim wpItemError As IntPtr

        itemCount = UBound(vServerHd) - LBound(vServerHd) + 1

        Try
            Dim mvOPCSyncIO As IOPCSyncIO
            ' The group is queried for IOPCSyncIO, and a group that lacks it throws into the
            ' catch.
            mvOPCSyncIO = CType(mvOPCGroup, IOPCSyncIO)
            mvOPCSyncIO.Write(itemCount, vServerHd, vValue, wpItemError)
            Marshal.FreeCoTaskMem(wpItemError)

        Catch ex As Exception
            If mvDebugMsgFlg = True Then
                MsgBox(ex.ToString())
            End If
            blResult = False

        End Try

        GC.Collect()
        Return blResult

    End Function

End Class
End Namespace
