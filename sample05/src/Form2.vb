''' <summary>
''' Binds an IPLink ActiveX control to ten tags and shows each tag's value in a matching text box,
''' with the connection state shown in txtState. The Load handler fills txtVal and registers the tag
''' paths. ValueChanged then finds its text box from the last two digits of the tag path, so the
''' paths and array indexes must stay in step.
''' </summary>
Public Class Form2

    ''' <summary>
    ''' Indexes 0 to 9 hold txtValue0 to txtValue9; index 10 is never set.
    ''' </summary>
    Dim txtVal(10) As Control  '表示領域
    Private Sub frmForm2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tagpath(10) As String
        Dim flag(10) As Boolean
        Dim lResult As Object
        Dim intI As Integer

        'IPServerからのデータ受信処理を抑制ON
        AxIPLink1.Visible = False

        'ネットワーク設定
        AxIPLink1.NetworkParam = ",3000,1000"   'ネットワーク選択=LAN、受信ポート=3000、送信ポート=1000

        '表示コントロールへの反映許可
        AxIPLink1.CtlUpdate = True

        'オンラインモード設定
        AxIPLink1.Online = True

        '表示コントロールをコントロールアレイに登録する。
        '～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～
        For intI = 0 To 9
            txtVal(intI) = Me.Controls("txtValue" & intI)
            ' For intI = 3, Format pads 13 to two digits, giving "U01.F01.T13".
            tagpath(intI) = "U01.F01.T" & Format(intI + 10, "00")
            flag(intI) = True
        Next

        'Acitivexに登録
        '～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～～
        lResult = Nothing
        AxIPLink1.AddTags(10, tagpath, flag, lResult)

    End Sub

    '接続状態が変化する時に発生するイベント
    Private Sub AxIPLink1_StateChanged(ByVal sender As System.Object, ByVal e As AxIPLINKLib6._DClientIPLinkEvents_StateChangedEvent) Handles AxIPLink1.StateChanged

        txtState.Text = e.state

    End Sub

    'タグの値が変化するときに発生するイベント
    Private Sub AxIPLink1_ValueChanged(ByVal sender As System.Object, ByVal e As AxIPLINKLib6._DClientIPLinkEvents_ValueChangedEvent) Handles AxIPLink1.ValueChanged

        Dim Idx As Integer

        ' "U01.F01.T13" ends in "13", and 13 - 10 = 3, so txtValue3 shows the value. A path not
        ' ending in digits 10 to 19 would fail here.
        Idx = Integer.Parse(e.tagPath.Substring(e.tagPath.Length - 2)) - 10
        txtVal(Idx).Text = e.value

    End Sub

End Class
