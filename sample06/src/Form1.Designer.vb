<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnDisConnect = New System.Windows.Forms.Button()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSubParam = New System.Windows.Forms.TextBox()
        Me.txtMainParam = New System.Windows.Forms.TextBox()
        Me.txtVer = New System.Windows.Forms.TextBox()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.txtReadValue = New System.Windows.Forms.TextBox()
        Me.lblSubState = New System.Windows.Forms.Label()
        Me.lblMainState = New System.Windows.Forms.Label()
        Me.lblIPLinkState = New System.Windows.Forms.Label()
        Me.lblTagName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AxIPLink1 = New AxIPLINKLib6.AxIPLink()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.AxIPLink1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnDisConnect
        '
        Me.btnDisConnect.Enabled = False
        Me.btnDisConnect.Location = New System.Drawing.Point(126, 91)
        Me.btnDisConnect.Name = "btnDisConnect"
        Me.btnDisConnect.Size = New System.Drawing.Size(89, 31)
        Me.btnDisConnect.TabIndex = 75
        Me.btnDisConnect.Text = "DisConnect"
        Me.btnDisConnect.UseVisualStyleBackColor = True
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(24, 91)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(89, 31)
        Me.btnConnect.TabIndex = 74
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(22, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 17)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "Sub Parameter"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(22, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 17)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "Main Parameter"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSubParam
        '
        Me.txtSubParam.Location = New System.Drawing.Point(126, 59)
        Me.txtSubParam.Name = "txtSubParam"
        Me.txtSubParam.Size = New System.Drawing.Size(223, 19)
        Me.txtSubParam.TabIndex = 71
        Me.txtSubParam.Text = "192.168.1.2, 3000, 1000, 3, 5"
        '
        'txtMainParam
        '
        Me.txtMainParam.Location = New System.Drawing.Point(126, 34)
        Me.txtMainParam.Name = "txtMainParam"
        Me.txtMainParam.Size = New System.Drawing.Size(223, 19)
        Me.txtMainParam.TabIndex = 70
        Me.txtMainParam.Text = "192.168.1.1, 3000, 1000, 3, 5"
        '
        'txtVer
        '
        Me.txtVer.Enabled = False
        Me.txtVer.Location = New System.Drawing.Point(196, 9)
        Me.txtVer.Name = "txtVer"
        Me.txtVer.Size = New System.Drawing.Size(153, 19)
        Me.txtVer.TabIndex = 69
        Me.txtVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRead
        '
        Me.btnRead.Enabled = False
        Me.btnRead.Location = New System.Drawing.Point(260, 211)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(89, 33)
        Me.btnRead.TabIndex = 64
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'txtReadValue
        '
        Me.txtReadValue.Enabled = False
        Me.txtReadValue.Location = New System.Drawing.Point(124, 227)
        Me.txtReadValue.Name = "txtReadValue"
        Me.txtReadValue.Size = New System.Drawing.Size(113, 19)
        Me.txtReadValue.TabIndex = 63
        '
        'lblSubState
        '
        Me.lblSubState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubState.Location = New System.Drawing.Point(236, 176)
        Me.lblSubState.Name = "lblSubState"
        Me.lblSubState.Size = New System.Drawing.Size(113, 24)
        Me.lblSubState.TabIndex = 61
        Me.lblSubState.Text = "No State"
        Me.lblSubState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMainState
        '
        Me.lblMainState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMainState.Location = New System.Drawing.Point(124, 176)
        Me.lblMainState.Name = "lblMainState"
        Me.lblMainState.Size = New System.Drawing.Size(113, 24)
        Me.lblMainState.TabIndex = 60
        Me.lblMainState.Text = "No State"
        Me.lblMainState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIPLinkState
        '
        Me.lblIPLinkState.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIPLinkState.Location = New System.Drawing.Point(12, 176)
        Me.lblIPLinkState.Name = "lblIPLinkState"
        Me.lblIPLinkState.Size = New System.Drawing.Size(113, 24)
        Me.lblIPLinkState.TabIndex = 59
        Me.lblIPLinkState.Text = "No State"
        Me.lblIPLinkState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTagName
        '
        Me.lblTagName.Location = New System.Drawing.Point(12, 227)
        Me.lblTagName.Name = "lblTagName"
        Me.lblTagName.Size = New System.Drawing.Size(113, 17)
        Me.lblTagName.TabIndex = 62
        Me.lblTagName.Text = "U01.F01.T01"
        Me.lblTagName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(124, 211)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 17)
        Me.Label4.TabIndex = 68
        Me.Label4.Text = "Read Value"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(236, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 17)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Sub State"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(124, 159)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 17)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Main State"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 159)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "IPLink State"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AxIPLink1
        '
        Me.AxIPLink1.Enabled = True
        Me.AxIPLink1.Location = New System.Drawing.Point(313, 91)
        Me.AxIPLink1.Name = "AxIPLink1"
        Me.AxIPLink1.OcxState = CType(resources.GetObject("AxIPLink1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxIPLink1.Size = New System.Drawing.Size(36, 36)
        Me.AxIPLink1.TabIndex = 76
        Me.AxIPLink1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(361, 255)
        Me.Controls.Add(Me.AxIPLink1)
        Me.Controls.Add(Me.btnDisConnect)
        Me.Controls.Add(Me.btnConnect)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSubParam)
        Me.Controls.Add(Me.txtMainParam)
        Me.Controls.Add(Me.txtVer)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.txtReadValue)
        Me.Controls.Add(Me.lblSubState)
        Me.Controls.Add(Me.lblMainState)
        Me.Controls.Add(Me.lblIPLinkState)
        Me.Controls.Add(Me.lblTagName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.AxIPLink1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDisConnect As System.Windows.Forms.Button
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSubParam As System.Windows.Forms.TextBox
    Friend WithEvents txtMainParam As System.Windows.Forms.TextBox
    Friend WithEvents txtVer As System.Windows.Forms.TextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents txtReadValue As System.Windows.Forms.TextBox
    Friend WithEvents lblSubState As System.Windows.Forms.Label
    Friend WithEvents lblMainState As System.Windows.Forms.Label
    Friend WithEvents lblIPLinkState As System.Windows.Forms.Label
    Friend WithEvents lblTagName As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AxIPLink1 As AxIPLINKLib6.AxIPLink
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
