' Implements a Windows form that connects to an OPC Data Access server through the Common wrapper
' and shows four fixed items in four text boxes. Connect validates the inputs, opens the server
' and registers the items with client handles 0 to 3, with mvsH passed alongside. Values arrive
' two ways: DataChange events match client handles back to array slots, and Read fills the same
' mvoV array. Write sends the current text of every box. The four handle and value arrays are
' parallel, indexed by item position.
Namespace WindowsApplication1
Public Class Form1
    Const mcItemCount As Integer = 4                    'アイテム数
    ''' <summary>
    ''' Created in Form1_Load, so every handler below assumes it already exists.
    ''' </summary>
    WithEvents EvCSvr As Common                         '標準モジュールでイベントを捕捉する為の変数

    Dim mvItemName() As String = _
    {"U01.F01.T01", "U01.F01.T02", "U01.F01.T03", "U01.F01.T04"}
    Dim mvProgID() As String = _
    {"RW.SERVER32.6", "RW.SERVER64.6"}

    ''' <summary>
    ''' Each array is declared with upper bound 3, giving four slots to match mcItemCount.
    ''' </summary>
    Dim mvcH(3) As Integer                              ' クライアントハンドル
    Dim mvsH(3) As Integer                              ' サーバーハンドル
    Dim mvoV(3) As Object                               ' 値
    Dim mvdT(3) As Date                                 ' タイムスタンプ
    Dim mvwQty(3) As Short                              ' 品質
    ''' <summary>
    ''' Set just before each Invoke so SbUpdTextBox knows which box to write; Invoke runs the
    ''' delegate and waits for it, so the loop cannot move the index before the box is written.
    ''' </summary>
    Dim mvTarget As Integer                             '変化したアイテンムチェンジ


    Dim mvConnectFlg As Boolean = True                  '接続状態フラグ

    Dim txtValue(3) As TextBox

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtValue(0) = txtValue1
        txtValue(1) = txtValue2
        txtValue(2) = txtValue3
        txtValue(3) = txtValue4

        Me.cmbProgID.Text = ""
        ' The blank first entry leaves the initial selection empty, which btnConnect_Click rejects
        ' until a ProgID is chosen.
        Me.cmbProgID.Items.Add("")
        Me.cmbProgID.Items.Add(mvProgID(0))
        Me.cmbProgID.Items.Add(mvProgID(1))


        If EvCSvr Is Nothing Then EvCSvr = New Common

    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If EvCSvr.FnDisConnect = False Then
            MessageBox.Show("Failed to DisConnect!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the thread that raised the event, so text boxes are updated only through Invoke.
    ''' </summary>
    Private Sub EvCSvr_DataChange(ByVal vwTransID As Integer, ByVal vItemCount As Integer, _
                                ByVal vClientHds() As Integer, ByVal vValues() As Object, ByVal vftTimeStamps() As _
                                OpcRcw.Da.FILETIME, ByVal vwQualities() As Short, ByVal vpErrors() As Integer) Handles EvCSvr.DataChange
        Dim mvsL As Integer = 0                 ' 受信側のループカウント
        Dim mvcL As Integer = 0                 ' HDB側のループカウント

        ' すべてのDataChangeイベントを表示
        For mvsL = 0 To (vItemCount - 1)
            ' ItemのClientHandle取得
            For mvcL = 0 To mcItemCount - 1

                ' Client handles equal array indexes, so for example vClientHds = {2} with
                ' vItemCount = 1 stops the inner loop at mvcL = 2 and stores vValues(0) in
                ' mvoV(2).
                If mvcH(mvcL) = vClientHds(mvsL) Then

                    ' An item whose error is not S_OK keeps its previous value.
                    If vpErrors(mvsL) = ResultCodeDa.S_OK Then
                        ' 値を格納
                        mvoV(mvcL) = vValues(mvsL)
                    End If
                    Exit For

                End If

            Next mvcL

        Next mvsL

        ' All four boxes are refreshed on every event, including items absent from this
        ' notification, which show their last stored value.
        For mvsL = 0 To mcItemCount - 1
            mvTarget = mvsL
            txtValue(mvTarget).Invoke(New D_UpdTextBox(AddressOf SbUpdTextBox), New Object() {CStr(mvoV(mvTarget))})
        Next
    End Sub

    Private Delegate Sub D_UpdTextBox(ByVal txt As String)

    Private Sub SbUpdTextBox(ByVal vTxt As String)
        txtValue(mvTarget).Text = vTxt
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        If cmbProgID.Text = "" Then
            MessageBox.Show("ProgID is not set correctly", _
            "Exclamation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            cmbProgID.Focus()
            Exit Sub
        End If

        If txtUpdateRate.Text = "" Then
            MessageBox.Show("UpdateRate is not set correctly", _
            "Exclamation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtUpdateRate.Focus()
            Exit Sub
        Else
            If Not IsNumeric(txtUpdateRate.Text) Then
                MessageBox.Show("UpdateRate set a numerical value", _
                "Exclamation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtUpdateRate.Focus()
                Exit Sub
            End If
        End If

        ' The Auto check box state is copied into Common before FnConnect.
        If chcAuto.CheckState = CheckState.Checked Then
            EvCSvr.mvCheckState = True
        Else
            EvCSvr.mvCheckState = False
        End If

        '接続
        If EvCSvr.FnConnect(cmbProgID.Text, txtUpdateRate.Text) = True Then

            ' Client handles must match array indexes for the lookup in EvCSvr_DataChange to work.
            For i As Integer = 0 To mcItemCount - 1

                ' アイテム作成
                ' ClientHandleに配列の番号を使用

                mvcH(i) = i

            Next

            ' アイテムの登録
            If EvCSvr.FnAddItem(mvItemName, mvcH, mvsH) = False Then
                MessageBox.Show("Failed to AddItems!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' A failed registration closes the connection at once, so the form stays in its
                ' disconnected state.
                EvCSvr.FnDisConnect()
                Exit Sub
            End If


            mvConnectFlg = True
            ' The two flags are always passed as opposites: the first enables the connection
            ' settings and the second enables the operations.
            SbChangeEnabled(False, True)

            For i As Integer = 0 To mcItemCount - 1
                txtValue(i).Enabled = True
            Next
        Else
            MessageBox.Show("Failed to Connect!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            EvCSvr.FnDisConnect()

        End If


    End Sub

    Private Sub btnDisConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisConnect.Click
        If EvCSvr.FnDisConnect = False Then
            MessageBox.Show("Failed to DisConnect!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        mvConnectFlg = False
        SbChangeEnabled(True, False)

        For i As Integer = 0 To mcItemCount - 1
            txtValue(i).Enabled = False
            txtValue(i).Text = ""
        Next
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        ' OPC_DS_DEVICE asks the server to read from the device rather than its cache.
        If EvCSvr.FnSyncRead(OpcRcw.Da.OPCDATASOURCE.OPC_DS_DEVICE, mvsH, mvoV, mvdT, mvwQty) = False Then
            MessageBox.Show("Failed to Read!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        For i As Integer = 0 To mcItemCount - 1
            txtValue(i).Text = mvoV(i)
        Next
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        For i As Integer = 0 To mcItemCount - 1
            ' The box text is written as a string for every item, whether or not it was edited.
            mvoV(i) = txtValue(i).Text
        Next
        If EvCSvr.FnSyncWrite(mvsH, mvoV) = False Then
            MessageBox.Show("Failed to Write!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' vVal01 controls the connection inputs and Connect, and vVal02 controls Disconnect, Read and
    ''' Write.
    ''' </summary>
    Private Sub SbChangeEnabled(ByVal vVal01 As Boolean, ByVal vVal02 As Boolean)

        btnConnect.Enabled = vVal01
        btnDisConnect.Enabled = vVal02
        btnRead.Enabled = vVal02
        btnWrite.Enabled = vVal02
        cmbProgID.Enabled = vVal01
        txtUpdateRate.Enabled = vVal01
        chcAuto.Enabled = vVal01

    End Sub
End Class
End Namespace
