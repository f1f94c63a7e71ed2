<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chk1PN = New System.Windows.Forms.CheckBox
        Me.chk3AE = New System.Windows.Forms.CheckBox
        Me.chk4CS = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmb5CM = New System.Windows.Forms.ComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'chk1PN
        '
        Me.chk1PN.AutoSize = True
        Me.chk1PN.Location = New System.Drawing.Point(12, 12)
        Me.chk1PN.Name = "chk1PN"
        Me.chk1PN.Size = New System.Drawing.Size(300, 18)
        Me.chk1PN.TabIndex = 0
        Me.chk1PN.Text = "Press No on ""Set Optimal Settings?"""
        Me.chk1PN.UseVisualStyleBackColor = True
        '
        'chk3AE
        '
        Me.chk3AE.AutoSize = True
        Me.chk3AE.Location = New System.Drawing.Point(12, 36)
        Me.chk3AE.Name = "chk3AE"
        Me.chk3AE.Size = New System.Drawing.Size(300, 18)
        Me.chk3AE.TabIndex = 1
        Me.chk3AE.Text = "Close COD2 SM after launching the game"
        Me.chk3AE.UseVisualStyleBackColor = True
        '
        'chk4CS
        '
        Me.chk4CS.AutoSize = True
        Me.chk4CS.Location = New System.Drawing.Point(12, 60)
        Me.chk4CS.Name = "chk4CS"
        Me.chk4CS.Size = New System.Drawing.Size(300, 18)
        Me.chk4CS.TabIndex = 2
        Me.chk4CS.Text = "Check servers status at start:"
        Me.chk4CS.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Check:"
        '
        'cmb5CM
        '
        Me.cmb5CM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb5CM.Items.AddRange(New Object() {"All Servers", "Checked Servers", "Unchecked Servers"})
        Me.cmb5CM.Location = New System.Drawing.Point(80, 84)
        Me.cmb5CM.Name = "cmb5CM"
        Me.cmb5CM.Size = New System.Drawing.Size(150, 22)
        Me.cmb5CM.TabIndex = 4
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(80, 118)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 26)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(161, 118)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 152)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cmb5CM)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chk4CS)
        Me.Controls.Add(Me.chk3AE)
        Me.Controls.Add(Me.chk1PN)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chk1PN As System.Windows.Forms.CheckBox
    Friend WithEvents chk3AE As System.Windows.Forms.CheckBox
    Friend WithEvents chk4CS As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb5CM As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
