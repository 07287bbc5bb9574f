Public Class Form3

    ''' <summary>
    ''' Load fills slots 0 to 9 with txtValue0 to txtValue9, so slot i shows the tag whose address
    ''' ends in i + 20.
    ''' </summary>
    Private txtVal(10) As Control

    '****************************************************************************
    'Name            : Form Load
    'Function        : M/E of Form3 Load
    'Argument        : Name(Type)      : Contents
    '                : sender(object)  : This Display
    '                : e(EventArgs)    : Event
    'Return Value    : Nothing
    '****************************************************************************
    Private Sub frmForm3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim ipcAdd(10) As String
        Dim bUse(10) As Boolean

        AxIPLink1.Visible = False

        ' IP Link等の通信を行う通信ドライバの設定を行う
        AxIPLink1.NetworkParam = ",3000,1000"
        ' 値の更新
        AxIPLink1.CtlUpdate = True
        ' PLCとのオンライン
        AxIPLink1.Online = True

        ' Textコントロールを取得
        For i = 0 To 9
            ' The box is found by its control name, so renaming a txtValueN box in the designer
            ' leaves its slot as Nothing.
            txtVal(i) = Me.Controls("txtValue" & i)
            ' This builds U01.F01.T20 to U01.F01.T29, and ValueChanged parses the two-digit suffix
            ' back into the slot index.
            ipcAdd(i) = "U01.F01.T" & Format(i + 20, "00")
            bUse(i) = True
        Next
        ' IPCアドレスを設定
        AxIPLink1.AddTags(10, ipcAdd, bUse, Nothing)

    End Sub

    '****************************************************************************
    'Name            : Event Listener of StateChanged
    'Function        : Event Listener of StateChanged
    'Argument        : Name(Type)                                : Contents
    '                : sender(object)                            : This Display
    '                : e(AxIPLINKLib._DClientIPLinkEvents_StateChangedEvent)  : Event
    'Return Value    : Nothing
    '****************************************************************************
    Private Sub AxIPLink1_StateChanged(ByVal sender As Object, ByVal e As AxIPLINKLib6._DClientIPLinkEvents_StateChangedEvent) Handles AxIPLink1.StateChanged
        txtState.Text = e.state
    End Sub

    '****************************************************************************
    'Name            : Event Listener of ValueChanged
    'Function        : Event Listener of ValueChanged
    'Argument        : Name(Type)                                : Contents
    '                : sender(object)                            : This Display
    '                : e(AxIPLINKLib._DClientIPLinkEvents_ValueChangedEvent)  : Event
    'Return Value    : Nothing
    '****************************************************************************
    Private Sub AxIPLink1_ValueChanged(ByVal sender As Object, ByVal e As AxIPLINKLib6._DClientIPLinkEvents_ValueChangedEvent) Handles AxIPLink1.ValueChanged
        ' The last two characters pick the box, so U01.F01.T27 gives 27 - 20 = 7, which is
        ' txtValue7. Int32.Parse throws if the path does not end in digits, and a suffix outside
        ' 20 to 29 maps to no box.
        txtVal(Int32.Parse(e.tagPath.Substring(e.tagPath.Length - 2)) - 20).Text = e.value
    End Sub

End Class
