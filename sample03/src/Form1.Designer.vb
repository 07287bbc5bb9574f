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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me.txtVer = New System.Windows.Forms.TextBox()
		Me.btnWrite = New System.Windows.Forms.Button()
		Me.lblResult3 = New System.Windows.Forms.Label()
		Me.lblResult2 = New System.Windows.Forms.Label()
		Me.lblResult1 = New System.Windows.Forms.Label()
		Me.lblResult0 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtWrite3 = New System.Windows.Forms.TextBox()
		Me.txtWrite2 = New System.Windows.Forms.TextBox()
		Me.txtWrite1 = New System.Windows.Forms.TextBox()
		Me.txtWrite0 = New System.Windows.Forms.TextBox()
		Me.txtState = New System.Windows.Forms.TextBox()
        Me.AxIPLink1 = New AxIPLINKLib6.AxIPLink()
        CType(Me.AxIPLink1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtVer
        '
        Me.txtVer.Enabled = False
        Me.txtVer.Location = New System.Drawing.Point(92, 9)
        Me.txtVer.Name = "txtVer"
        Me.txtVer.Size = New System.Drawing.Size(153, 19)
        Me.txtVer.TabIndex = 50
        Me.txtVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(92, 169)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(73, 36)
        Me.btnWrite.TabIndex = 49
        Me.btnWrite.Text = "WriteVal"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'lblResult3
        '
        Me.lblResult3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResult3.Location = New System.Drawing.Point(172, 137)
        Me.lblResult3.Name = "lblResult3"
        Me.lblResult3.Size = New System.Drawing.Size(73, 19)
        Me.lblResult3.TabIndex = 48
        Me.lblResult3.Text = "Result"
        '
        'lblResult2
        '
        Me.lblResult2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResult2.Location = New System.Drawing.Point(172, 105)
        Me.lblResult2.Name = "lblResult2"
        Me.lblResult2.Size = New System.Drawing.Size(73, 19)
        Me.lblResult2.TabIndex = 47
        Me.lblResult2.Text = "Result"
        '
        'lblResult1
        '
        Me.lblResult1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResult1.Location = New System.Drawing.Point(172, 73)
        Me.lblResult1.Name = "lblResult1"
        Me.lblResult1.Size = New System.Drawing.Size(73, 19)
        Me.lblResult1.TabIndex = 46
        Me.lblResult1.Text = "Result"
        '
        'lblResult0
        '
        Me.lblResult0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResult0.Location = New System.Drawing.Point(172, 41)
        Me.lblResult0.Name = "lblResult0"
        Me.lblResult0.Size = New System.Drawing.Size(73, 19)
        Me.lblResult0.TabIndex = 45
        Me.lblResult0.Text = "Result"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 17)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "U01.F01.T04"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 17)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "U01.F01.T03"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 17)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "U01.F01.T02"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 17)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "U01.F01.T01"
        '
        'txtWrite3
        '
        Me.txtWrite3.Location = New System.Drawing.Point(92, 137)
        Me.txtWrite3.Name = "txtWrite3"
        Me.txtWrite3.Size = New System.Drawing.Size(73, 19)
        Me.txtWrite3.TabIndex = 40
        Me.txtWrite3.Text = "0"
        '
        'txtWrite2
        '
        Me.txtWrite2.Location = New System.Drawing.Point(92, 105)
        Me.txtWrite2.Name = "txtWrite2"
        Me.txtWrite2.Size = New System.Drawing.Size(73, 19)
        Me.txtWrite2.TabIndex = 39
        Me.txtWrite2.Text = "0"
        '
        'txtWrite1
        '
        Me.txtWrite1.Location = New System.Drawing.Point(92, 73)
        Me.txtWrite1.Name = "txtWrite1"
        Me.txtWrite1.Size = New System.Drawing.Size(73, 19)
        Me.txtWrite1.TabIndex = 38
        Me.txtWrite1.Text = "0"
        '
        'txtWrite0
        '
        Me.txtWrite0.Location = New System.Drawing.Point(92, 41)
        Me.txtWrite0.Name = "txtWrite0"
        Me.txtWrite0.Size = New System.Drawing.Size(73, 19)
        Me.txtWrite0.TabIndex = 37
        Me.txtWrite0.Text = "0"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(12, 9)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(73, 19)
        Me.txtState.TabIndex = 36
        Me.txtState.Text = "State"
        '
        'AxIPLink1
        '
        Me.AxIPLink1.Enabled = True
        Me.AxIPLink1.Location = New System.Drawing.Point(12, 169)
        Me.AxIPLink1.Name = "AxIPLink1"
        Me.AxIPLink1.OcxState = CType(resources.GetObject("AxIPLink1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxIPLink1.Size = New System.Drawing.Size(36, 36)
        Me.AxIPLink1.TabIndex = 51
        Me.AxIPLink1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(256, 215)
        Me.Controls.Add(Me.AxIPLink1)
        Me.Controls.Add(Me.txtVer)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.lblResult3)
        Me.Controls.Add(Me.lblResult2)
        Me.Controls.Add(Me.lblResult1)
        Me.Controls.Add(Me.lblResult0)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtWrite3)
        Me.Controls.Add(Me.txtWrite2)
        Me.Controls.Add(Me.txtWrite1)
        Me.Controls.Add(Me.txtWrite0)
        Me.Controls.Add(Me.txtState)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.AxIPLink1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtVer As System.Windows.Forms.TextBox
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents lblResult3 As System.Windows.Forms.Label
    Friend WithEvents lblResult2 As System.Windows.Forms.Label
    Friend WithEvents lblResult1 As System.Windows.Forms.Label
    Friend WithEvents lblResult0 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWrite3 As System.Windows.Forms.TextBox
    Friend WithEvents txtWrite2 As System.Windows.Forms.TextBox
    Friend WithEvents txtWrite1 As System.Windows.Forms.TextBox
    Friend WithEvents txtWrite0 As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents AxIPLink1 As AxIPLINKLib6.AxIPLink

End Class
