' Shows live values for 32 tags in the form's text boxes through the IPLink ActiveX control. On
' load it gathers the boxes named txtValue0 to txtValue31, builds one tag path per box ending in a
' two-digit index, registers the tags and puts the link online. Each value event takes the last
' two characters of its tag path as the box index, so every path must keep that suffix.
Imports AxIPLINKLib6

Public Class Form1

    'Controlの配列を宣言
    Dim txtVal(32) As Control

    ''' <summary>
    ''' Form1_Load()  フォームロード時の処理
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Tagの情報を作成します。
        Dim tagpath(32) As String
        Dim actives As Boolean() = New Boolean(32) {}
        Dim errmsg
        errmsg = Nothing

        ' Only indexes 0 to 31 are filled; each array declared with (32) also has an unused slot
        ' 32.
        For i = 0 To 31
            txtVal(i) = Me.Controls("txtValue" & i)
            ' For i = 7, Format gives "07", so the path is "U01.F01.T07".
            tagpath(i) = "U01.F01.T" & Format(i, "00")  '<-------- 適宜変更
            actives(i) = True
        Next


        'APプロセス種別を特定して表示します。（ApプロセスはCPU依存します。）
        If IntPtr.Size = 4 Then
            txtVer.Text = "(x86)Application"
        ElseIf IntPtr.Size = 8 Then
            txtVer.Text = "(x64)Application"
        End If

        '初期設定
        AxIPLink1.Visible = False               'ActiveXを非表示

        ' The count 32 matches the entries filled above.
        AxIPLink1.AddTags(32, tagpath, actives, errmsg)    'Tagの追加

        AxIPLink1.NetworkParam = ",3000,1000"   'Cul-come用(→ 設定:3000,待ち:1000(ms))
        ' This comes after AddTags, so the tag list is already registered when the link goes
        ' online.
        AxIPLink1.Online = True                 'データリンクの実行
        AxIPLink1.CtlUpdate = True              'ユーザがコントロールをフォームにセットする

    End Sub


    ''' <summary>
    ''' AxIPLink1_StateChanged(～)    接続状態の変化時にイベントが呼ばれる。
    ''' </summary>
    Private Sub AxIPLink1_StateChanged(sender As Object, e As _DClientIPLinkEvents_StateChangedEvent) Handles AxIPLink1.StateChanged

        txtState.Text = e.state

    End Sub


    ''' <summary>
    ''' AxIPLink1_ValueStateChanged(～)  データ受信時にイベントが呼ばれる。
    ''' </summary>
    Private Sub AxIPLink1_ValueStateChanged(sender As Object, e As _DClientIPLinkEvents_ValueStateChangedEvent) Handles AxIPLink1.ValueStateChanged

        If e.state = True Then 'データの内容が正常の場合
            ' "U01.F01.T07" gives "07", which parses to 7 and selects txtValue7.
            txtVal(Integer.Parse(e.tagPath.Substring(e.tagPath.Length - 2))).Text = e.value
        Else 'データの内容が異常の場合
            ' A bad status writes to the same box that a good value would use.
            txtVal(Integer.Parse(e.tagPath.Substring(e.tagPath.Length - 2))).Text = "Error!"
        End If

    End Sub

End Class
