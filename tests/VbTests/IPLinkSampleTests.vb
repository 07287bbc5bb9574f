''' <summary>sample01 to sample06 against the stand-in IPLink control and data server.</summary>
Public Class IPLinkSampleTests

    <Fact>
    Public Sub Sample01MonitorsTheTagsAndMarksABadOne()
        ' Starting from the server's default tag lines and dropping the T31 line makes T31 the
        ' only tag the server lacks, so txtValue31 must read "Error!" while txtValue5 still shows
        ' the default value "5".
        Dim tags As List(Of String) = Server.DefaultTags()
        tags.RemoveAll(Function(line) line.StartsWith("U01.F01.T31="))
        Using server As New Server(tags), form As New sample01.Form1()
            form.Show()
            Assert.True(WaitFor(Function() Text(form, "txtValue5") = "5" AndAlso Text(form, "txtValue31") = "Error!"))
            Assert.Equal("True", Text(form, "txtState"))
            ' The value is pushed by the server after the form is already showing, with no click,
            ' so txtValue5 changing to "55" proves the form follows tag changes and not only an
            ' initial read.
            server.Send("U01.F01.T05=55")
            Assert.True(WaitFor(Function() Text(form, "txtValue5") = "55"))
        End Using
    End Sub

    <Fact>
    Public Sub Sample02ShowsT01LiveAndReadsFromEachSource()
        Using server As New Server(), form As New sample02.Form1()
            form.Show()
            ' T01 is sent after the form is shown, so txtRead1 can only reach "live" through a
            ' live update.
            server.Send("U01.F01.T01=live")
            Assert.True(WaitFor(Function() Text(form, "txtRead1") = "live"))
            ' Each of btnRead2 to btnRead4 reads from another source, and the default tags make
            ' box i show i; for example, btnRead3 fills txtRead3 with "3".
            For i As Integer = 2 To 4
                Click(form, "btnRead" & i)
                Assert.Equal(CStr(i), Text(form, "txtRead" & i))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Sample02ShowsTheErrorOfAFailedRead()
        Using form As New sample02.Form1()
            ' The server is disposed inside the outer Using, so the form outlives it and its state
            ' goes from "True" to "False" before the read is tried.
            Using server As New Server()
                form.Show()
                Assert.True(WaitFor(Function() Text(form, "txtState") = "True"))
            End Using
            Assert.True(WaitFor(Function() Text(form, "txtState") = "False"))
            Click(form, "btnRead3")
            ' Checking only non-empty text would pass on any leftover; comparing with the
            ' control's own ErrMessage ties the shown text to this failed read.
            Assert.NotEqual("", Text(form, "txtError"))
            Assert.Equal(Find(Of AxIPLINKLib6.AxIPLink)(form, "AxIPLink1").ErrMessage, Text(form, "txtError"))
        End Using
    End Sub

    <Fact>
    Public Sub Sample03WritesTheFourTagsAndMarksATagTheServerLacks()
        Dim tags As List(Of String) = Server.DefaultTags()
        ' Removing T04 leaves it as the only tag the server lacks, so exactly the fourth write
        ' result, lblResult3, must be "Error!".
        tags.RemoveAll(Function(line) line.StartsWith("U01.F01.T04="))
        Using server As New Server(tags), form As New sample03.Form1()
            form.Show()
            Assert.True(WaitFor(Function() Text(form, "txtState") = "True"))
            For i As Integer = 0 To 3
                ' Box i writes tag T(i+1); for example, "w2" typed into txtWrite2 must arrive at
                ' U01.F01.T03 on the server.
                Find(Of TextBox)(form, "txtWrite" & i).Text = "w" & i
            Next
            Click(form, "btnWrite")
            Assert.Equal({"Success!", "Success!", "Success!", "Error!"}, Enumerable.Range(0, 4).Select(Function(i) Text(form, "lblResult" & i)))
            Assert.Equal("w2", server.Value("U01.F01.T03"))
        End Using
    End Sub

    <Fact>
    Public Sub Sample04ReadsTheArrayOfT01OrShowsErrors()
        Using form As New sample04.Form1()
            Using server As New Server()
                ' The 32 comma-separated values 100 to 131 are loaded into T01 before the form
                ' connects, so after one read txtValue0 holds "100" and txtValue31 holds "131".
                server.Send("U01.F01.T01=" & String.Join(",", Enumerable.Range(100, 32)))
                form.Show()
                Assert.True(WaitFor(Function() Text(form, "txtState") = "True"))
                Click(form, "btnRead")
                Assert.Equal("100", Text(form, "txtValue0"))
                Assert.Equal("131", Text(form, "txtValue31"))
            End Using
            ' Once the server is gone, the same read must put "Error!" in the boxes; the first and
            ' the last are checked.
            Assert.True(WaitFor(Function() Text(form, "txtState") = "False"))
            Click(form, "btnRead")
            Assert.Equal("Error!", Text(form, "txtValue0"))
            Assert.Equal("Error!", Text(form, "txtValue31"))
        End Using
    End Sub

    <Fact>
    Public Sub Sample05OpensEachFormAndOpensAClosedOneAnew()
        Using server As New Server(), main As New sample05.FormMain()
            main.Show()
            For Each button As String In {"btnForm1", "btnForm2", "btnForm3"}
                Click(main, button)
            Next
            ' Form3 shows tags from T20 onward, so txtValue k holds the value of T(20+k); for
            ' example, txtValue9 is "29" and, after reopening, txtValue7 follows T27.
            Dim form3 As Form = Application.OpenForms("Form3")
            Assert.True(WaitFor(Function() Text(form3, "txtValue0") = "20" AndAlso Text(form3, "txtValue9") = "29"))
            Assert.True(WaitFor(Function() Text(Application.OpenForms("Form2"), "txtValue9") = "19"))
            form3.Close()
            server.Send("U01.F01.T27=again")
            ' After Form3 is closed, the same button must build a new instance (NotSame) that
            ' picks up T27, which was sent while no Form3 was open.
            Click(main, "btnForm3")
            Dim reopened As Form = Application.OpenForms("Form3")
            Assert.NotSame(form3, reopened)
            Assert.True(WaitFor(Function() Text(reopened, "txtValue7") = "again"))
            ' The forms opened from the main form are closed by hand so they do not stay in
            ' Application.OpenForms for later tests.
            Application.OpenForms("Form1").Close()
            Application.OpenForms("Form2").Close()
            reopened.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Sample06ConnectsShowsTheRedundancyStatesReadsAndDisconnects()
        Using server As New Server(), form As New sample06.Form1()
            form.Show()
            ' Only the main parameters are set here, pointing at port 3000 on the local host,
            ' where this test's server answers.
            Find(Of TextBox)(form, "txtMainParam").Text = "127.0.0.1, 3000, 1000, 3, 5"
            Click(form, "btnConnect")
            Assert.True(WaitFor(Function() Text(form, "lblMainState") = "Running" AndAlso Text(form, "lblSubState") = "Waiting"))
            Assert.Equal("True", Text(form, "lblIPLinkState"))
            Click(form, "btnRead")
            Assert.Equal("1", Text(form, "txtReadValue"))
            ' Disconnecting must reset the main state label to "No State" and re-enable
            ' btnConnect.
            Click(form, "btnDisConnect")
            Assert.Equal("No State", Text(form, "lblMainState"))
            Assert.True(Find(Of Button)(form, "btnConnect").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Sample06SwitchesToTheSubServerWhileTheLinkIsDown()
        Using server As New Server(), form As New sample06.Form1()
            form.Show()
            ' The main parameters point at port 3001, where nothing answers, and the sub
            ' parameters point at port 3000, so only the sub connection can succeed.
            Find(Of TextBox)(form, "txtMainParam").Text = "127.0.0.1, 3001, 1000, 3, 5"
            Find(Of TextBox)(form, "txtSubParam").Text = "127.0.0.1, 3000, 1000, 3, 5"
            Click(form, "btnConnect")
            Assert.True(WaitFor(Function() Text(form, "lblIPLinkState") = "False"))
            Click(form, "btnDisConnect")
            ' After a disconnect the link must stay down for the whole longer wait of 6 and not
            ' reconnect by itself.
            Assert.False(WaitFor(Function() Text(form, "lblIPLinkState") = "True", 6))
            Click(form, "btnConnect")
            ' After reconnecting, the control ends up on the sub server: NetworkParam then holds
            ' the sub parameters, and the main state label reads "Running" for the connection that
            ' is actually working.
            Assert.True(WaitFor(Function() Text(form, "lblIPLinkState") = "True", 8))
            Assert.Equal("127.0.0.1, 3000, 1000, 3, 5", Find(Of AxIPLINKLib6.AxIPLink)(form, "AxIPLink1").NetworkParam)
            Assert.True(WaitFor(Function() Text(form, "lblMainState") = "Running"))
        End Using
    End Sub
End Class
