''' <summary>
''' Connects a hidden IPLink control at load, shows its connection state, and on a button click
''' reads one tag into text boxes txtValue0 to txtValue31. Load registers the tag and sets network
''' parameters before going online.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' IntPtr.Size is 4 in a 32-bit process and 8 in a 64-bit one.
        If System.IntPtr.Size = 4 Then
            txtVer.Text = "(x86)Application"
        ElseIf System.IntPtr.Size = 8 Then
            txtVer.Text = "(x64)Application"
        End If

        AxIPLink1.Visible = False
        AxIPLink1.AddTag("U01.F01.T01", False)
        AxIPLink1.NetworkParam = ",3000,1000"
        AxIPLink1.Online = True
    End Sub

    Private Sub AxIPLink1_StateChanged(ByVal sender As Object, ByVal e As AxIPLINKLib6._DClientIPLinkEvents_StateChangedEvent) Handles AxIPLink1.StateChanged
        txtState.Text = e.state
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim i As Integer
        Dim v
        v = Nothing

        ' ReadVal fills v by reference, and the loop then reads elements 0 to 31.
        If AxIPLink1.ReadVal("U01.F01.T01", v, 2) = True Then
            For i = 0 To 31
                ' Each text box is found by name, so a missing txtValue box fails here.
                Me.Controls("txtValue" & CStr(i)).Text = v(i)
            Next
        Else
            For i = 0 To 31
                Me.Controls("txtValue" & CStr(i)).Text = "Error!"
            Next
        End If
    End Sub
End Class
