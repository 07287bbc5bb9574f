''' <summary>The panel browser sample and the OPC client against their stand-ins.</summary>
Public Class PanelAndOpcTests

    ''' <summary>
    ''' Both panel tests open the form through this function so the form's relative file name
    ''' resolves against the same folder; the working directory is process-wide and stays changed
    ''' for later tests.
    ''' </summary>
    Private Shared Function OpenPanelSample() As sample.Form1
        ' The program opens ..\..\sample01.xml from its folder, My/src/bin/Debug.
        Environment.CurrentDirectory = IO.Path.Combine(Server.Root, "My", "src", "bin", "Debug")
        Dim form As New sample.Form1()
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub PanelSampleSetsAndGetsVariableAAndShowsAPanelEvent()
        Using form As sample.Form1 = OpenPanelSample()
            ' Two different values are used so the second round cannot pass on what the first
            ' round left in TextBox2; Button1 sets variable A and Button2 reads it back.
            For Each value As String In {"first", "second"}
                Find(Of TextBox)(form, "TextBox1").Text = value
                Click(form, "Button1")
                Click(form, "Button2")
                Assert.Equal(value, Text(form, "TextBox2"))
            Next
            ' The panel is the browser's first child, and its second child is the button whose
            ' click raises the event that the form shows as "StopPressed".
            Dim panel As Control = Find(Of Control)(form, "AxFAPanelBrowser").Controls(0)
            CType(panel.Controls(1), Button).PerformClick()
            Assert.Equal("StopPressed", Text(form, "PanelEventText"))
        End Using
    End Sub

    <Fact>
    Public Sub PanelBrowserTellsWhyAMissingFileDoesNotOpen()
        Using form As sample.Form1 = OpenPanelSample()
            Dim browser = Find(Of AxPAPANELBROWSERACTIVEXLib6u.AxPAPanelBrowser)(form, "AxFAPanelBrowser")
            ' The file name ending in sample01.xml shows that the open at start-up succeeded
            ' before the missing file is tried.
            Assert.EndsWith("sample01.xml", browser.FileName)
            Assert.False(browser.OpenFile("..\..\missing.xml"))
            Assert.Contains("missing.xml", browser.GetLastError())
        End Using
    End Sub

    ''' <summary>Answers the next message box with OK and gives its text.</summary>
    Private Shared Function AnswerMessage(ByVal action As Action) As String
        ' The message stays Nothing when no message box appears, and callers read Nothing as
        ' success.
        Dim message As String = Nothing
        ' A WinForms Timer ticks on the UI thread, so it still fires while a modal box runs its
        ' own message loop inside action.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms
                                       If box.GetType().Name = "MessageBoxForm" Then
                                           ' The box is found by its type name, and its text is
                                           ' read from the non-public msgbox_text field through
                                           ' reflection, so the helper depends on that field's
                                           ' name.
                                           message = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                           ' The timer is stopped before the box is closed so a
                                           ' later tick cannot handle the same box again.
                                           timer.Stop()
                                           box.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        ' Disposing after action returns means any message box shown later gets no answer.
        timer.Dispose()
        Return message
    End Function

    ''' <summary>
    ''' The three connection inputs are filled before the click, and the result is the text of any
    ''' message box the click raised.
    ''' </summary>
    Private Shared Function Connect(ByVal form As Form, ByVal progId As String, ByVal rate As String, ByVal auto As Boolean) As String
        Find(Of ComboBox)(form, "cmbProgID").Text = progId
        Find(Of TextBox)(form, "txtUpdateRate").Text = rate
        Find(Of CheckBox)(form, "chcAuto").Checked = auto
        Return AnswerMessage(Sub() Click(form, "btnConnect"))
    End Function

    <Fact>
    Public Sub OpcClientConnectsFollowsReadsWritesAndDisconnects()
        Using server As New Server(), form As New WindowsApplication1.Form1()
            form.Show()
            Assert.Null(Connect(form, "RW.SERVER64.6", "100", True))
            Assert.True(WaitFor(Function() Text(form, "txtValue1") = "1" AndAlso Text(form, "txtValue4") = "4"))
            server.Send("U01.F01.T02=changed")
            Assert.True(WaitFor(Function() Text(form, "txtValue2") = "changed"))
            Find(Of TextBox)(form, "txtValue3").Text = "written"
            Click(form, "btnWrite")
            ' The write is checked on the server right after the click, with no wait.
            Assert.Equal("written", server.Value("U01.F01.T03"))
            server.Send("U01.F01.T03=device")
            Click(form, "btnRead")
            Assert.Equal("device", Text(form, "txtValue3"))
            ' Disconnecting must show no message and re-enable btnConnect, so the second connect
            ' with the other ProgID runs in the same form.
            Assert.Null(AnswerMessage(Sub() Click(form, "btnDisConnect")))
            Assert.True(Find(Of Button)(form, "btnConnect").Enabled)
            Assert.Null(Connect(form, "RW.SERVER32.6", "100", True))
            Assert.True(WaitFor(Function() Text(form, "txtValue1") = "1"))
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OpcClientWithoutAutoUpdateLeavesTheBoxes()
        Using server As New Server(), form As New WindowsApplication1.Form1()
            form.Show()
            Assert.Null(Connect(form, "RW.SERVER32.6", "100", False))
            server.Send("U01.F01.T01=changed")
            ' With auto update off, txtValue1 must stay empty for the whole wait of 1 and show
            ' "changed" only after a manual read.
            Assert.False(WaitFor(Function() Text(form, "txtValue1") <> "", 1))
            Click(form, "btnRead")
            Assert.Equal("changed", Text(form, "txtValue1"))
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OpcClientChecksProgIdAndUpdateRateAndConnectsAfterAFailedConnect()
        Using form As New WindowsApplication1.Form1()
            form.Show()
            ' Each bad input gives its own message: an empty ProgID, then an empty update rate,
            ' then a non-numeric one, and btnConnect stays enabled after all of them.
            Assert.Equal("ProgID is not set correctly", Connect(form, "", "1000", True))
            Assert.Equal("UpdateRate is not set correctly", Connect(form, "RW.SERVER32.6", "", True))
            Assert.Equal("UpdateRate set a numerical value", Connect(form, "RW.SERVER32.6", "fast", True))
            Assert.True(Find(Of Button)(form, "btnConnect").Enabled)
            ' No data server yet: the group cannot be created.
            Assert.Equal("Failed to Connect!!", Connect(form, "RW.SERVER32.6", "100", True))
            Using server As New Server()
                ' A connect after a failed one must still succeed once the server exists.
                Assert.Null(Connect(form, "RW.SERVER32.6", "100", True))
                Assert.True(WaitFor(Function() Text(form, "txtValue1") = "1"))
                form.Close()
            End Using
        End Using
    End Sub
End Class
