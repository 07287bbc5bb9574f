''' <summary>
''' Monitors one device tag and two redundancy system tags through the AxIPLink1 control, moving the
''' link between a main and a sub network parameter. Connect registers the three tags, points the
''' control at the main parameter and brings it online. While StateChanged reports a non-active
''' connection, Timer1 runs, and each tick swaps NetworkParam between the two saved parameters until
''' the connection becomes active. ValueStateChanged turns system tag values into state labels, Read
''' fetches the device tag on demand, and Disconnect removes the tags and stops both the control and
''' the timer. fvTagName and fvNetworkParam1/2 are filled by Connect and read by the other handlers,
''' so Connect must run first.
''' </summary>
Public Class Form1
    ' =================================================
    '　定数宣言
    ' =================================================
    Const fcTimerInterval As Integer = 5000             'アクティブ接続の場合のTimer間隔
    ''' <summary>
    ''' The tag arrays and the AddTags/DelTags counts are this value plus the two system tags, so
    ''' with 1 they cover three entries, indices 0 to 2; fvTagName and fvActives are declared with
    ''' upper bound 2 on their own, so they must grow with this value.
    ''' </summary>
    Const fcItemCount As Integer = 1                    '入力項目数
    ' =================================================
    '　内部変数宣言
    ' =================================================
    Dim fvNetworkParam1 As String                       'NetworkParam情報
    Dim fvNetworkParam2 As String                       'NetworkParam情報
    ''' <summary>
    ''' Index 0 holds the device tag and indices 1 and 2 the two system tags; btnRead_Click reads
    ''' index 0.
    ''' </summary>
    Dim fvTagName(2) As String                          'Tag格納
    Dim fvActives(2) As Boolean                         'アクティブ状態
    Dim fvTargetTag01 As String = "U01.F01.T01"         'デバイスタグ
    Dim fvSystemTags() As String =
        {"//Redundancy/StateMain",
         "//Redundancy/StateSub"}                       'システムタグ
    ''' <summary>
    ''' Indices 0 to 2 are shown for redundancy values 1 to 3, index 3 for any other value, and
    ''' index 4 when no state is known, after disconnect and on each timer switch.
    ''' </summary>
    Dim fvStatus() As String =
        {"Abnormal",
         "Waiting",
         "Running",
         "Unidentified",
         "No State"}                                    'ステート定数
    ''' <summary>
    ''' フォーム-Load
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' バージョン表示
        If IntPtr.Size = 4 Then
            txtVer.Text = "(x86)Application"
        ElseIf IntPtr.Size = 8 Then
            txtVer.Text = "(x64)Application"
        End If

        ' The timer runs only after StateChanged reports a non-active connection, so it starts
        ' off.
        Timer1.Enabled = False
        AxIPLink1.Visible = False
    End Sub

    ''' <summary>
    ''' 通信状態変化イベント
    ''' </summary>
    Private Sub AxIPLink1_StateChanged(ByVal sender As Object, ByVal e As AxIPLINKLib6._DClientIPLinkEvents_StateChangedEvent) Handles AxIPLink1.StateChanged
        '通信状態の更新
        lblIPLinkState.Text = CStr(e.state)

        ' True means an active connection was reached, so switching stops; otherwise the timer is
        ' armed to try the other parameter after 5000 ms.
        If (e.state = True) Then
            ' アクティブ接続の場合
            Timer1.Enabled = False
        Else
            ' スタンバイ接続の場合
            Timer1.Interval = fcTimerInterval
            Timer1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' データ更新イベント
    ''' </summary>
    Private Sub AxIPLink1_ValueStateChanged(ByVal sender As Object, ByVal e As AxIPLINKLib6._DClientIPLinkEvents_ValueStateChangedEvent) Handles AxIPLink1.ValueStateChanged

        ' Values of any other tag, including the device tag, are ignored here.
        If fvSystemTags(0) = e.tagPath Or fvSystemTags(1) = e.tagPath Then
            If fvSystemTags(0) = e.tagPath Then
                ' For example, a value of 3 from StateMain shows Running, while 0 or 4 fall
                ' through to Unidentified.
                If e.value = 1 Then
                    lblMainState.Text = fvStatus(0)
                ElseIf e.value = 2 Then
                    lblMainState.Text = fvStatus(1)
                ElseIf e.value = 3 Then
                    lblMainState.Text = fvStatus(2)
                Else
                    lblMainState.Text = fvStatus(3)
                End If

            End If

            If fvSystemTags(1) = e.tagPath Then
                If e.value = 1 Then
                    lblSubState.Text = fvStatus(0)
                ElseIf e.value = 2 Then
                    lblSubState.Text = fvStatus(1)
                ElseIf e.value = 3 Then
                    lblSubState.Text = fvStatus(2)
                Else
                    lblSubState.Text = fvStatus(3)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' ボタン押下-接続
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        Dim fvReturnValue               As Object = Nothing                             'AddTags用リターン値
        Dim i                           As Integer                                      'カウンタ

        ' パラメータの取得
        fvNetworkParam1 = txtMainParam.Text
        fvNetworkParam2 = txtSubParam.Text

        ' 入力項目数とシステムタグ数分繰り返す
        For i = 0 To fcItemCount + 1

            If i < 1 Then
                ' コントロールからタグを指定する
                fvTagName(i) = fvTargetTag01
            Else
                ' システムタグを指定する
                fvTagName(i) = fvSystemTags(i - 1)
            End If

            ' アクティブを設定する
            fvActives(i) = True

        Next

        ' IPLinkのシステムタグで状態を確認する
        AxIPLink1.AddTags(fcItemCount + 2, fvTagName, fvActives, fvReturnValue)

        ' NetworkParam
        AxIPLink1.NetworkParam = fvNetworkParam1

        ' Onlineの設定
        AxIPLink1.Online = True

        ' 通信の開始
        AxIPLink1.CtlUpdate = True

        '制御の有効/無効
        btnConnect.Enabled = False
        ' The parameter boxes are locked while connected because Timer1_Tick switches between the
        ' values captured above.
        txtMainParam.Enabled = False
        txtSubParam.Enabled = False
        btnDisConnect.Enabled = True
        txtReadValue.Enabled = True
        btnRead.Enabled = True

    End Sub

    ''' <summary>
    ''' ボタン押下-切断
    ''' </summary>
    Private Sub btnDisConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisConnect.Click

        Dim fvReturnValue               As Object = Nothing                             'AddTags用リターン値
        Dim i                           As Integer                                      'カウンタ

        ' 入力項目数とシステムタグ数分繰り返す
        For i = 0 To fcItemCount + 1

            ' The same three tag names are rebuilt so that DelTags is given the tags AddTags
            ' registered.
            If i < 1 Then
                ' コントロールからタグを指定する
                fvTagName(i) = fvTargetTag01
            Else
                ' システムタグを指定する
                fvTagName(i) = fvSystemTags(i - 1)
            End If

            ' アクティブを設定する
            fvActives(i) = True

        Next

        ' タグの削除
        AxIPLink1.DelTags(fcItemCount + 2, fvTagName)

        ' Onlineの設定
        AxIPLink1.Online = False

        ' 通信の停止
        AxIPLink1.CtlUpdate = False

        ' Stop the switching too, so that no later tick sets the link back online.
        Timer1.Enabled = False

        ' 各データの初期化
        txtReadValue.Text = ""
        ' No State stays until the next connection delivers system tag values.
        lblMainState.Text = fvStatus(4)
        lblSubState.Text = fvStatus(4)

        '制御の有効/無効
        btnConnect.Enabled = True
        txtMainParam.Enabled = True
        txtSubParam.Enabled = True
        btnDisConnect.Enabled = False
        txtReadValue.Enabled = False
        btnRead.Enabled = False

    End Sub

    ''' <summary>
    ''' ボタン押下-同期読込
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click

        Dim fvQuality       As Object = Nothing                                         '読込Quality格納
        Dim fvReadValue     As Object = Nothing                                         '読込データ格納

        ' The text box changes only when ReadVal returns True; otherwise the previous value stays
        ' shown.
        If AxIPLink1.ReadVal(fvTagName(0), fvReadValue, CInt(fvQuality)) = True Then

            ' 読込データの設定
            txtReadValue.Text = CStr(fvReadValue)

        End If

    End Sub

    ''' <summary>
    ''' Timerイベント
    ''' </summary>
    Private Sub Timer1_Tick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim fvReturnValue           As Object = Nothing                                 'AddTags用リターン値

        '表示の初期化
        lblMainState.Text = fvStatus(4)
        ' The labels are cleared because the values shown came from the previous link target.
        lblSubState.Text = fvStatus(4)

        'AxIPLinkに対しての制御を無効にする
        AxIPLink1.Online = False
        ' The control is taken offline before NetworkParam changes and brought back online
        ' afterwards, so the switch happens while the link is stopped.
        AxIPLink1.CtlUpdate = False
        ' リンク先を入れ替える
        If AxIPLink1.NetworkParam = fvNetworkParam1 Then
            ' Any value other than fvNetworkParam1 switches back to it, so ticks alternate main,
            ' sub, main until StateChanged reports True and disables the timer.
            AxIPLink1.NetworkParam = fvNetworkParam2
        Else
            AxIPLink1.NetworkParam = fvNetworkParam1
        End If

        'AxIPLinkに対しての制御を有効にする
        AxIPLink1.Online = True
        AxIPLink1.CtlUpdate = True

    End Sub

End Class
