<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKaniPass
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPass = New System.Windows.Forms.TextBox
        Me.cmdPass = New System.Windows.Forms.Button
        Me.lnkMemberHP = New System.Windows.Forms.LinkLabel
        Me.cmdTrial = New System.Windows.Forms.Button
        Me.cmdEnd = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(12, 12)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(396, 40)
        Me.lblMessage.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "パス"
        Me.Label1.AutoSize = True
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(60, 62)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.Size = New System.Drawing.Size(220, 22)
        Me.txtPass.TabIndex = 2
        '
        'cmdPass
        '
        Me.cmdPass.Location = New System.Drawing.Point(296, 56)
        Me.cmdPass.Name = "cmdPass"
        Me.cmdPass.Size = New System.Drawing.Size(112, 34)
        Me.cmdPass.TabIndex = 3
        Me.cmdPass.Text = "認証(&P)"
        '
        'lnkMemberHP
        '
        Me.lnkMemberHP.Location = New System.Drawing.Point(12, 100)
        Me.lnkMemberHP.Name = "lnkMemberHP"
        Me.lnkMemberHP.Size = New System.Drawing.Size(270, 15)
        Me.lnkMemberHP.TabIndex = 4
        Me.lnkMemberHP.Text = "パスの取得（会員ページ）"
        Me.lnkMemberHP.AutoSize = True
        '
        'cmdTrial
        '
        Me.cmdTrial.Location = New System.Drawing.Point(176, 124)
        Me.cmdTrial.Name = "cmdTrial"
        Me.cmdTrial.Size = New System.Drawing.Size(112, 34)
        Me.cmdTrial.TabIndex = 5
        Me.cmdTrial.Text = "試用(&T)"
        '
        'cmdEnd
        '
        Me.cmdEnd.Location = New System.Drawing.Point(296, 124)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(112, 34)
        Me.cmdEnd.TabIndex = 6
        Me.cmdEnd.Text = "終了(&X)"
        '
        'frmKaniPass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 170)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.cmdPass)
        Me.Controls.Add(Me.lnkMemberHP)
        Me.Controls.Add(Me.cmdTrial)
        Me.Controls.Add(Me.cmdEnd)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKaniPass"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "試用・パス認証"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents cmdPass As System.Windows.Forms.Button
    Friend WithEvents lnkMemberHP As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdTrial As System.Windows.Forms.Button
    Friend WithEvents cmdEnd As System.Windows.Forms.Button
End Class
