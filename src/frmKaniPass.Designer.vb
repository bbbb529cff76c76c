<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKaniPass
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblProductID = New System.Windows.Forms.Label
        Me.lblNokori = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPass = New System.Windows.Forms.TextBox
        Me.cmdEntry = New System.Windows.Forms.Button
        Me.cmdTrial = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lnkMemberHP = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'lblProductID
        '
        Me.lblProductID.Location = New System.Drawing.Point(12, 12)
        Me.lblProductID.Name = "lblProductID"
        Me.lblProductID.Size = New System.Drawing.Size(400, 20)
        '
        'lblNokori
        '
        Me.lblNokori.Location = New System.Drawing.Point(12, 38)
        Me.lblNokori.Name = "lblNokori"
        Me.lblNokori.Size = New System.Drawing.Size(400, 20)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.Text = "パス"
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(68, 67)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.Size = New System.Drawing.Size(240, 22)
        Me.txtPass.TabIndex = 0
        '
        'cmdEntry
        '
        Me.cmdEntry.Location = New System.Drawing.Point(318, 64)
        Me.cmdEntry.Name = "cmdEntry"
        Me.cmdEntry.Size = New System.Drawing.Size(94, 28)
        Me.cmdEntry.TabIndex = 1
        Me.cmdEntry.Text = "登録"
        '
        'lnkMemberHP
        '
        Me.lnkMemberHP.Location = New System.Drawing.Point(12, 102)
        Me.lnkMemberHP.Name = "lnkMemberHP"
        Me.lnkMemberHP.Size = New System.Drawing.Size(400, 36)
        Me.lnkMemberHP.TabIndex = 2
        '
        'cmdTrial
        '
        Me.cmdTrial.Location = New System.Drawing.Point(218, 146)
        Me.cmdTrial.Name = "cmdTrial"
        Me.cmdTrial.Size = New System.Drawing.Size(94, 28)
        Me.cmdTrial.TabIndex = 3
        Me.cmdTrial.Text = "試用"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(318, 146)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(94, 28)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "キャンセル"
        '
        'frmKaniPass
        '
        Me.ClientSize = New System.Drawing.Size(424, 186)
        Me.Controls.Add(Me.lblProductID)
        Me.Controls.Add(Me.lblNokori)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.cmdEntry)
        Me.Controls.Add(Me.lnkMemberHP)
        Me.Controls.Add(Me.cmdTrial)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKaniPass"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "パス登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProductID As System.Windows.Forms.Label
    Friend WithEvents lblNokori As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents cmdEntry As System.Windows.Forms.Button
    Friend WithEvents cmdTrial As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lnkMemberHP As System.Windows.Forms.LinkLabel
End Class
