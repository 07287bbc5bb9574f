Public Class FormMain

    '****************************************************************************
    'Name            : Form Load
    'Function        : M/E of FormMain Load
    'Argument        : Name(Type)      : Contents
    '                : sender(object)  : This Display
    '                : e(EventArgs)    : Event
    'Return Value    : Nothing
    '****************************************************************************
    Private Sub frmFormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' IntPtr.Size is 4 in a 32-bit process and 8 in a 64-bit one, and any other size leaves
        ' the box empty.
        If (IntPtr.Size() = 4) Then
            txtVer.Text = "(x86)Application"
        ElseIf (IntPtr.Size() = 8) Then
            txtVer.Text = "(x64)Application"
        End If
    End Sub

    '****************************************************************************
    'Name            : Event Listener of Click
    'Function        : Event Listener of Click
    'Argument        : Name(Type)  : Contents
    '                : sender(object)  : This Display
    '                : e(EventArgs)    : Event
    'Return Value    : Nothing
    '****************************************************************************
    Private Sub btnForm1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm1.Click
        ' Form1, Form2 and Form3 are the Visual Basic default instances, so repeated clicks bring
        ' up the same window instead of opening another.
        Form1.Show()
    End Sub

    '****************************************************************************
    'Name            : Event Listener of Click
    'Function        : Event Listener of Click
    'Argument        : Name(Type)  : Contents
    '                : sender(object)  : This Display
    '                : e(EventArgs)    : Event
    'Return Value    : Nothing
    '****************************************************************************
    Private Sub btnForm2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm2.Click
        Form2.Show()
    End Sub

    '****************************************************************************
    'Name            : Event Listener of Click
    'Function        : Event Listener of Click
    'Argument        : Name(Type)  : Contents
    '                : sender(object)  : This Display
    '                : e(EventArgs)    : Event
    'Return Value    : Nothing
    '****************************************************************************
    Private Sub btnForm3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm3.Click
        ' After Form3 is closed and disposed, the next click gets a new instance, and its Load
        ' goes online and adds the tags again.
        Form3.Show()
    End Sub

End Class
