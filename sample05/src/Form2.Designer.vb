<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.AxIPLink1 = New AxIPLINKLib6.AxIPLink()
        Me.txtValue9 = New System.Windows.Forms.TextBox()
        Me.txtValue8 = New System.Windows.Forms.TextBox()
        Me.txtValue7 = New System.Windows.Forms.TextBox()
        Me.txtValue6 = New System.Windows.Forms.TextBox()
        Me.txtValue5 = New System.Windows.Forms.TextBox()
        Me.txtValue4 = New System.Windows.Forms.TextBox()
        Me.txtValue3 = New System.Windows.Forms.TextBox()
        Me.txtValue2 = New System.Windows.Forms.TextBox()
        Me.txtValue1 = New System.Windows.Forms.TextBox()
        Me.txtValue0 = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        CType(Me.AxIPLink1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxIPLink1
        '
        Me.AxIPLink1.Enabled = True
        Me.AxIPLink1.Location = New System.Drawing.Point(124, 5)
        Me.AxIPLink1.Name = "AxIPLink1"
        Me.AxIPLink1.OcxState = CType(resources.GetObject("AxIPLink1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxIPLink1.Size = New System.Drawing.Size(36, 36)
        Me.AxIPLink1.TabIndex = 34
        Me.AxIPLink1.Visible = False
        '
        'txtValue9
        '
        Me.txtValue9.AcceptsReturn = True
        Me.txtValue9.Location = New System.Drawing.Point(87, 173)
        Me.txtValue9.MaxLength = 0
        Me.txtValue9.Name = "txtValue9"
        Me.txtValue9.Size = New System.Drawing.Size(73, 19)
        Me.txtValue9.TabIndex = 32
        Me.txtValue9.Text = "Value"
        '
        'txtValue8
        '
        Me.txtValue8.AcceptsReturn = True
        Me.txtValue8.Location = New System.Drawing.Point(87, 141)
        Me.txtValue8.MaxLength = 0
        Me.txtValue8.Name = "txtValue8"
        Me.txtValue8.Size = New System.Drawing.Size(73, 19)
        Me.txtValue8.TabIndex = 31
        Me.txtValue8.Text = "Value"
        '
        'txtValue7
        '
        Me.txtValue7.AcceptsReturn = True
        Me.txtValue7.Location = New System.Drawing.Point(87, 109)
        Me.txtValue7.MaxLength = 0
        Me.txtValue7.Name = "txtValue7"
        Me.txtValue7.Size = New System.Drawing.Size(73, 19)
        Me.txtValue7.TabIndex = 30
        Me.txtValue7.Text = "Value"
        '
        'txtValue6
        '
        Me.txtValue6.AcceptsReturn = True
        Me.txtValue6.Location = New System.Drawing.Point(87, 77)
        Me.txtValue6.MaxLength = 0
        Me.txtValue6.Name = "txtValue6"
        Me.txtValue6.Size = New System.Drawing.Size(73, 19)
        Me.txtValue6.TabIndex = 29
        Me.txtValue6.Text = "Value"
        '
        'txtValue5
        '
        Me.txtValue5.AcceptsReturn = True
        Me.txtValue5.Location = New System.Drawing.Point(87, 45)
        Me.txtValue5.MaxLength = 0
        Me.txtValue5.Name = "txtValue5"
        Me.txtValue5.Size = New System.Drawing.Size(73, 19)
        Me.txtValue5.TabIndex = 28
        Me.txtValue5.Text = "Value"
        '
        'txtValue4
        '
        Me.txtValue4.AcceptsReturn = True
        Me.txtValue4.Location = New System.Drawing.Point(7, 173)
        Me.txtValue4.MaxLength = 0
        Me.txtValue4.Name = "txtValue4"
        Me.txtValue4.Size = New System.Drawing.Size(73, 19)
        Me.txtValue4.TabIndex = 27
        Me.txtValue4.Text = "Value"
        '
        'txtValue3
        '
        Me.txtValue3.AcceptsReturn = True
        Me.txtValue3.Location = New System.Drawing.Point(7, 141)
        Me.txtValue3.MaxLength = 0
        Me.txtValue3.Name = "txtValue3"
        Me.txtValue3.Size = New System.Drawing.Size(73, 19)
        Me.txtValue3.TabIndex = 26
        Me.txtValue3.Text = "Value"
        '
        'txtValue2
        '
        Me.txtValue2.AcceptsReturn = True
        Me.txtValue2.Location = New System.Drawing.Point(7, 109)
        Me.txtValue2.MaxLength = 0
        Me.txtValue2.Name = "txtValue2"
        Me.txtValue2.Size = New System.Drawing.Size(73, 19)
        Me.txtValue2.TabIndex = 25
        Me.txtValue2.Text = "Value"
        '
        'txtValue1
        '
        Me.txtValue1.AcceptsReturn = True
        Me.txtValue1.Location = New System.Drawing.Point(7, 77)
        Me.txtValue1.MaxLength = 0
        Me.txtValue1.Name = "txtValue1"
        Me.txtValue1.Size = New System.Drawing.Size(73, 19)
        Me.txtValue1.TabIndex = 24
        Me.txtValue1.Text = "Value"
        '
        'txtValue0
        '
        Me.txtValue0.AcceptsReturn = True
        Me.txtValue0.Location = New System.Drawing.Point(7, 45)
        Me.txtValue0.MaxLength = 0
        Me.txtValue0.Name = "txtValue0"
        Me.txtValue0.Size = New System.Drawing.Size(73, 19)
        Me.txtValue0.TabIndex = 23
        Me.txtValue0.Text = "Value"
        '
        'txtState
        '
        Me.txtState.AcceptsReturn = True
        Me.txtState.Location = New System.Drawing.Point(7, 13)
        Me.txtState.MaxLength = 0
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(73, 19)
        Me.txtState.TabIndex = 33
        Me.txtState.Text = "State"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(167, 199)
        Me.Controls.Add(Me.AxIPLink1)
        Me.Controls.Add(Me.txtValue9)
        Me.Controls.Add(Me.txtValue8)
        Me.Controls.Add(Me.txtValue7)
        Me.Controls.Add(Me.txtValue6)
        Me.Controls.Add(Me.txtValue5)
        Me.Controls.Add(Me.txtValue4)
        Me.Controls.Add(Me.txtValue3)
        Me.Controls.Add(Me.txtValue2)
        Me.Controls.Add(Me.txtValue1)
        Me.Controls.Add(Me.txtValue0)
        Me.Controls.Add(Me.txtState)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.Text = "Form2"
        CType(Me.AxIPLink1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AxIPLink1 As AxIPLINKLib6.AxIPLink
    Friend WithEvents txtValue9 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue8 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue7 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue6 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue5 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue4 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue3 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue2 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue1 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue0 As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox
End Class
