<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtVer = New System.Windows.Forms.TextBox()
        Me.btnForm3 = New System.Windows.Forms.Button()
        Me.btnForm2 = New System.Windows.Forms.Button()
        Me.btnForm1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtVer
        '
        Me.txtVer.Enabled = False
        Me.txtVer.Location = New System.Drawing.Point(11, 6)
        Me.txtVer.Name = "txtVer"
        Me.txtVer.Size = New System.Drawing.Size(153, 19)
        Me.txtVer.TabIndex = 39
        Me.txtVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnForm3
        '
        Me.btnForm3.Location = New System.Drawing.Point(26, 117)
        Me.btnForm3.Name = "btnForm3"
        Me.btnForm3.Size = New System.Drawing.Size(121, 33)
        Me.btnForm3.TabIndex = 38
        Me.btnForm3.Text = "Form3"
        Me.btnForm3.UseVisualStyleBackColor = False
        '
        'btnForm2
        '
        Me.btnForm2.Location = New System.Drawing.Point(26, 77)
        Me.btnForm2.Name = "btnForm2"
        Me.btnForm2.Size = New System.Drawing.Size(121, 33)
        Me.btnForm2.TabIndex = 37
        Me.btnForm2.Text = "Form2"
        Me.btnForm2.UseVisualStyleBackColor = False
        '
        'btnForm1
        '
        Me.btnForm1.Location = New System.Drawing.Point(26, 37)
        Me.btnForm1.Name = "btnForm1"
        Me.btnForm1.Size = New System.Drawing.Size(121, 33)
        Me.btnForm1.TabIndex = 36
        Me.btnForm1.Text = "Form1"
        Me.btnForm1.UseVisualStyleBackColor = False
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(174, 157)
        Me.Controls.Add(Me.txtVer)
        Me.Controls.Add(Me.btnForm3)
        Me.Controls.Add(Me.btnForm2)
        Me.Controls.Add(Me.btnForm1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFormMain"
        Me.Text = "FormMain"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtVer As System.Windows.Forms.TextBox
    Friend WithEvents btnForm3 As System.Windows.Forms.Button
    Friend WithEvents btnForm2 As System.Windows.Forms.Button
    Friend WithEvents btnForm1 As System.Windows.Forms.Button

End Class
