Public Class Form1

    ' Declare variable.
    Dim txtVal(10) As Control

    Private Sub frmForm1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AxIPLink1.Visible = False
        ' Initialization of AxIPLink.
        '   NetworkParam.
        AxIPLink1.NetworkParam = ",3000,1000"
        '   Control update.
        AxIPLink1.CtlUpdate = True
        '   Start communication.
        AxIPLink1.Online = True

        ' Declare variable.
        Dim aszTag(10) As String, abTag(10) As Boolean, RetErrPos As Object
        RetErrPos = Nothing

        ' Create tagPath array for adding tag.
        For i As Integer = 0 To 9
            ' Lookup by name, so txtValue0 to txtValue9 must stay directly on the form.
            txtVal(i) = Controls.Item("txtValue" & CStr(i))
            ' Two-digit padding (3 gives "T03") keeps the ending that ValueChanged parses.
            aszTag(i) = "U01.F01.T" & Format$(i, "00")

            ' The NowStat of ReqStat will be updated.
            abTag(i) = True
        Next
        ' Adding tag.
        AxIPLink1.AddTags(10, aszTag, abTag, RetErrPos)
    End Sub


    Private Sub AxIPLink1_StateChanged(ByVal sender As System.Object, ByVal e As AxIPLINKLib6._DClientIPLinkEvents_StateChangedEvent) Handles AxIPLink1.StateChanged
        txtState.Text = e.state
    End Sub

    Private Sub AxIPLink1_ValueChanged(ByVal sender As System.Object, ByVal e As AxIPLINKLib6._DClientIPLinkEvents_ValueChangedEvent) Handles AxIPLink1.ValueChanged
        ' The last two characters of the tag path are the box index, e.g. "U01.F01.T07" gives 7; a
        ' path not ending in two digits throws.
        txtVal(Integer.Parse(e.tagPath.Substring(e.tagPath.Length - 2))).Text = e.value
    End Sub
End Class
