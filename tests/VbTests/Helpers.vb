<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The stand-in data server (stubs/IPServer), started for one test on port 3000 with the
''' given tag lines; Send types a "TagPath=Value" line into it.</summary>
Public Class Server
    Implements IDisposable

    ''' <summary>
    ''' This is four levels above the folder the test assembly runs from, and both the tag list and
    ''' the server executable are found under it.
    ''' </summary>
    Public Shared ReadOnly Root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
    Private ReadOnly mvProcess As Process

    Public Shared Function DefaultTags() As List(Of String)
        Return New List(Of String)(IO.File.ReadAllLines(IO.Path.Combine(Root, "stubs", "IPServer", "tags.txt")))
    End Function

    Public Sub New(Optional ByVal tags As IEnumerable(Of String) = Nothing, Optional ByVal port As Integer = 3000)
        Dim file As String = IO.Path.GetTempFileName()
        ' With no tags given, the shared tags.txt list is written, and the server reads its tags
        ' from this temporary file.
        IO.File.WriteAllLines(file, If(tags, DefaultTags()))
        Dim info As New ProcessStartInfo("mono", """" & IO.Path.Combine(Root, "stubs", "IPServer", "bin", "Debug", "IPServer.exe") & """ " & port & " """ & file & """")
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        mvProcess = Process.Start(info)
        ' This blocks until the server prints its first line, so the constructor returns only
        ' after the process has answered.
        mvProcess.StandardOutput.ReadLine()
    End Sub

    Public Sub Send(ByVal line As String)
        mvProcess.StandardInput.WriteLine(line)
        ' One reply line is read for each line sent, which keeps input and output in step.
        mvProcess.StandardOutput.ReadLine()
    End Sub

    ''' <summary>The server's value of a tag, read as a client does.</summary>
    Public Function Value(ByVal tag As String) As Object
        Using link As New ActiveX.TagLink("127.0.0.1", 3000)
            Dim result As Object = Nothing
            link.Read(tag, result, Nothing)
            Return result
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mvProcess.Kill()
        ' Waiting for exit means the process is gone before the next test starts another server,
        ' since the assembly attribute runs tests one at a time.
        mvProcess.WaitForExit()
    End Sub
End Class

Public Module Ui
    ''' <summary>Pumps the UI until the condition holds, for at most the given seconds.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 5) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        ' The condition is checked at least once, even for zero seconds, and then every 20 ms
        ' after pumping UI messages, so handlers on this thread can run.
        Do
            Application.DoEvents()
            If condition() Then Return True
            Threading.Thread.Sleep(20)
        Loop While Date.Now < until
        Return False
    End Function

    Public Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        ' Nested controls are searched as well; no match makes the index throw, and a control of
        ' another type makes the cast throw.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Public Function Text(ByVal form As Form, ByVal name As String) As String
        Return Find(Of Control)(form, name).Text
    End Function

    Public Sub Click(ByVal form As Form, ByVal name As String)
        Find(Of Button)(form, name).PerformClick()
    End Sub
End Module
