' Hosts a panel browser control that opens a sample XML file on load, shows each panel event's
' name, and lets two buttons set and read panel variable "a" through CallPanelMethod.
Namespace sample
Public Class Form1

    Private Sub AxFAPanelBrowser_PanelEvent(sender As Object, e As AxPAPANELBROWSERACTIVEXLib6u._DPAPanelBrowserActiveXEvents_PanelEventEvent) Handles AxFAPanelBrowser.PanelEvent

        PanelEventText.Text = e.eventName

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The path is resolved against the process working directory, two folders up.
        AxFAPanelBrowser.OpenFile("..\..\sample01.xml")

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        AxFAPanelBrowser.CallPanelMethod("::SetVariable", "a", TextBox1.Text, "", "", "", "", "", "", "", "")

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        TextBox2.Text = AxFAPanelBrowser.CallPanelMethod("::GetVariable", "a", "", "", "", "", "", "", "", "", "")

    End Sub
End Class
End Namespace
