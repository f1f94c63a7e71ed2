<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lstServers = New System.Windows.Forms.ListView
        Me.cSN = New System.Windows.Forms.ColumnHeader
        Me.cIP = New System.Windows.Forms.ColumnHeader
        Me.cStatus = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSelServ = New System.Windows.Forms.Label
        Me.txtGcom = New System.Windows.Forms.TextBox
        Me.tmrPressNO = New System.Windows.Forms.Timer(Me.components)
        Me.tmrCOUNT = New System.Windows.Forms.Timer(Me.components)
        Me.tmrend = New System.Windows.Forms.Timer(Me.components)
        Me.ipFA = New System.Windows.Forms.TextBox
        Me.PortFA = New System.Windows.Forms.TextBox
        Me.lblversion = New System.Windows.Forms.Label
        Me.tmrBtns = New System.Windows.Forms.Timer(Me.components)
        Me.btnOpt = New System.Windows.Forms.Button
        Me.btnRfrsh = New System.Windows.Forms.Button
        Me.btnServInfo = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnLaunch = New System.Windows.Forms.Button
        Me.lblAbout1 = New System.Windows.Forms.Label
        Me.lblAbout2 = New System.Windows.Forms.Label
        Me.txtPing = New System.Windows.Forms.TextBox
        Me.menu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ServersStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.GetStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllServersStatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckedServersStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.UncheckedServersStatus = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.CheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ServerInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.JoinServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSrvs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AllServeraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectedServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.CheckedServersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UncheckedServersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menu1.SuspendLayout()
        Me.menuSrvs.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstServers
        '
        Me.lstServers.AllowColumnReorder = True
        Me.lstServers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstServers.AutoArrange = False
        Me.lstServers.CheckBoxes = True
        Me.lstServers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cSN, Me.cIP, Me.cStatus})
        Me.lstServers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstServers.FullRowSelect = True
        Me.lstServers.GridLines = True
        Me.lstServers.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstServers.HideSelection = False
        Me.lstServers.Location = New System.Drawing.Point(12, 26)
        Me.lstServers.Margin = New System.Windows.Forms.Padding(4)
        Me.lstServers.MultiSelect = False
        Me.lstServers.Name = "lstServers"
        Me.lstServers.Size = New System.Drawing.Size(443, 177)
        Me.lstServers.TabIndex = 0
        Me.lstServers.UseCompatibleStateImageBehavior = False
        Me.lstServers.View = System.Windows.Forms.View.Details
        '
        'cSN
        '
        Me.cSN.Text = "Server Name"
        Me.cSN.Width = 202
        '
        'cIP
        '
        Me.cIP.Text = "IP"
        Me.cIP.Width = 162
        '
        'cStatus
        '
        Me.cStatus.Text = "Status"
        Me.cStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cStatus.Width = 72
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Selected Server:"
        '
        'lblSelServ
        '
        Me.lblSelServ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelServ.BackColor = System.Drawing.SystemColors.Control
        Me.lblSelServ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSelServ.ForeColor = System.Drawing.Color.Red
        Me.lblSelServ.Location = New System.Drawing.Point(135, 5)
        Me.lblSelServ.Name = "lblSelServ"
        Me.lblSelServ.Size = New System.Drawing.Size(274, 18)
        Me.lblSelServ.TabIndex = 2
        Me.lblSelServ.Text = "-"
        Me.lblSelServ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtGcom
        '
        Me.txtGcom.Location = New System.Drawing.Point(647, 31)
        Me.txtGcom.Name = "txtGcom"
        Me.txtGcom.Size = New System.Drawing.Size(68, 23)
        Me.txtGcom.TabIndex = 5
        Me.txtGcom.Visible = False
        '
        'tmrPressNO
        '
        Me.tmrPressNO.Interval = 10
        '
        'tmrCOUNT
        '
        Me.tmrCOUNT.Interval = 1000
        '
        'tmrend
        '
        Me.tmrend.Interval = 3000
        '
        'ipFA
        '
        Me.ipFA.Location = New System.Drawing.Point(647, 60)
        Me.ipFA.Name = "ipFA"
        Me.ipFA.Size = New System.Drawing.Size(68, 23)
        Me.ipFA.TabIndex = 9
        Me.ipFA.Visible = False
        '
        'PortFA
        '
        Me.PortFA.Location = New System.Drawing.Point(647, 89)
        Me.PortFA.Name = "PortFA"
        Me.PortFA.Size = New System.Drawing.Size(68, 23)
        Me.PortFA.TabIndex = 10
        Me.PortFA.Visible = False
        '
        'lblversion
        '
        Me.lblversion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblversion.AutoSize = True
        Me.lblversion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblversion.ForeColor = System.Drawing.Color.Gray
        Me.lblversion.Location = New System.Drawing.Point(411, -2)
        Me.lblversion.Name = "lblversion"
        Me.lblversion.Size = New System.Drawing.Size(51, 13)
        Me.lblversion.TabIndex = 12
        Me.lblversion.Text = "v1.0.0.0"
        '
        'tmrBtns
        '
        Me.tmrBtns.Interval = 250
        '
        'btnOpt
        '
        Me.btnOpt.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOpt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOpt.BackColor = System.Drawing.SystemColors.Control
        Me.btnOpt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnOpt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnOpt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOpt.Location = New System.Drawing.Point(325, 208)
        Me.btnOpt.Name = "btnOpt"
        Me.btnOpt.Size = New System.Drawing.Size(62, 36)
        Me.btnOpt.TabIndex = 15
        Me.btnOpt.Text = "Options"
        Me.btnOpt.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnOpt.UseVisualStyleBackColor = True
        '
        'btnRfrsh
        '
        Me.btnRfrsh.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRfrsh.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnRfrsh.BackColor = System.Drawing.SystemColors.Control
        Me.btnRfrsh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRfrsh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnRfrsh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRfrsh.Location = New System.Drawing.Point(192, 208)
        Me.btnRfrsh.Name = "btnRfrsh"
        Me.btnRfrsh.Size = New System.Drawing.Size(60, 36)
        Me.btnRfrsh.TabIndex = 11
        Me.btnRfrsh.Text = "Servers Status"
        Me.btnRfrsh.UseVisualStyleBackColor = True
        '
        'btnServInfo
        '
        Me.btnServInfo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnServInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnServInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnServInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnServInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnServInfo.Location = New System.Drawing.Point(123, 208)
        Me.btnServInfo.Name = "btnServInfo"
        Me.btnServInfo.Size = New System.Drawing.Size(63, 36)
        Me.btnServInfo.TabIndex = 8
        Me.btnServInfo.Text = "Server Info"
        Me.btnServInfo.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnEdit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnEdit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEdit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEdit.Location = New System.Drawing.Point(258, 208)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(61, 36)
        Me.btnEdit.TabIndex = 7
        Me.btnEdit.Text = "Edit Servers"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.AllowDrop = True
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnExit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnExit.Location = New System.Drawing.Point(401, 208)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 3, 3, 80)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(53, 36)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Exit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnLaunch
        '
        Me.btnLaunch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLaunch.BackColor = System.Drawing.SystemColors.Control
        Me.btnLaunch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnLaunch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnLaunch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLaunch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLaunch.Location = New System.Drawing.Point(12, 208)
        Me.btnLaunch.Name = "btnLaunch"
        Me.btnLaunch.Size = New System.Drawing.Size(92, 36)
        Me.btnLaunch.TabIndex = 3
        Me.btnLaunch.Text = "Join Server"
        Me.btnLaunch.UseVisualStyleBackColor = True
        '
        'lblAbout1
        '
        Me.lblAbout1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAbout1.AutoSize = True
        Me.lblAbout1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblAbout1.Location = New System.Drawing.Point(417, 10)
        Me.lblAbout1.Name = "lblAbout1"
        Me.lblAbout1.Size = New System.Drawing.Size(41, 13)
        Me.lblAbout1.TabIndex = 13
        Me.lblAbout1.Text = "About"
        '
        'lblAbout2
        '
        Me.lblAbout2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAbout2.AutoSize = True
        Me.lblAbout2.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblAbout2.Location = New System.Drawing.Point(419, 10)
        Me.lblAbout2.Name = "lblAbout2"
        Me.lblAbout2.Size = New System.Drawing.Size(41, 13)
        Me.lblAbout2.TabIndex = 14
        Me.lblAbout2.Text = "About"
        Me.lblAbout2.Visible = False
        '
        'txtPing
        '
        Me.txtPing.Location = New System.Drawing.Point(647, 118)
        Me.txtPing.Name = "txtPing"
        Me.txtPing.Size = New System.Drawing.Size(68, 23)
        Me.txtPing.TabIndex = 16
        '
        'menu1
        '
        Me.menu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ServersStatus, Me.GetStatusToolStripMenuItem, Me.AllServersStatusToolStripMenuItem, Me.CheckedServersStatus, Me.UncheckedServersStatus, Me.ToolStripSeparator1, Me.CheckToolStripMenuItem, Me.ToolStripSeparator5, Me.ServerInfoToolStripMenuItem, Me.ToolStripSeparator2, Me.JoinServerToolStripMenuItem})
        Me.menu1.Name = "ContextMenuStrip1"
        Me.menu1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.menu1.ShowImageMargin = False
        Me.menu1.Size = New System.Drawing.Size(159, 198)
        '
        'ServersStatus
        '
        Me.ServersStatus.Enabled = False
        Me.ServersStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ServersStatus.Name = "ServersStatus"
        Me.ServersStatus.Size = New System.Drawing.Size(158, 22)
        Me.ServersStatus.Text = "Servers Status:"
        '
        'GetStatusToolStripMenuItem
        '
        Me.GetStatusToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GetStatusToolStripMenuItem.Name = "GetStatusToolStripMenuItem"
        Me.GetStatusToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.GetStatusToolStripMenuItem.Text = "Selected Server"
        '
        'AllServersStatusToolStripMenuItem
        '
        Me.AllServersStatusToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.AllServersStatusToolStripMenuItem.Name = "AllServersStatusToolStripMenuItem"
        Me.AllServersStatusToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.AllServersStatusToolStripMenuItem.Text = "All Servers"
        '
        'CheckedServersStatus
        '
        Me.CheckedServersStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckedServersStatus.Name = "CheckedServersStatus"
        Me.CheckedServersStatus.Size = New System.Drawing.Size(158, 22)
        Me.CheckedServersStatus.Text = "Checked Servers"
        '
        'UncheckedServersStatus
        '
        Me.UncheckedServersStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UncheckedServersStatus.Name = "UncheckedServersStatus"
        Me.UncheckedServersStatus.Size = New System.Drawing.Size(158, 22)
        Me.UncheckedServersStatus.Text = "Unchecked Servers"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(155, 6)
        '
        'CheckToolStripMenuItem
        '
        Me.CheckToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AToolStripMenuItem, Me.NoneToolStripMenuItem})
        Me.CheckToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckToolStripMenuItem.Name = "CheckToolStripMenuItem"
        Me.CheckToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.CheckToolStripMenuItem.Text = "Check"
        '
        'AToolStripMenuItem
        '
        Me.AToolStripMenuItem.AutoSize = False
        Me.AToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.AToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.AToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.AToolStripMenuItem.Name = "AToolStripMenuItem"
        Me.AToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AToolStripMenuItem.Text = "All"
        Me.AToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'NoneToolStripMenuItem
        '
        Me.NoneToolStripMenuItem.Name = "NoneToolStripMenuItem"
        Me.NoneToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.NoneToolStripMenuItem.Text = "None"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(155, 6)
        '
        'ServerInfoToolStripMenuItem
        '
        Me.ServerInfoToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ServerInfoToolStripMenuItem.Name = "ServerInfoToolStripMenuItem"
        Me.ServerInfoToolStripMenuItem.ShowShortcutKeys = False
        Me.ServerInfoToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ServerInfoToolStripMenuItem.Text = "Server Info"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(155, 6)
        '
        'JoinServerToolStripMenuItem
        '
        Me.JoinServerToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.JoinServerToolStripMenuItem.Name = "JoinServerToolStripMenuItem"
        Me.JoinServerToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.JoinServerToolStripMenuItem.Text = "Join Server"
        '
        'menuSrvs
        '
        Me.menuSrvs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllServeraToolStripMenuItem, Me.SelectedServerToolStripMenuItem, Me.ToolStripSeparator3, Me.CheckedServersToolStripMenuItem, Me.UncheckedServersToolStripMenuItem, Me.ToolStripSeparator4, Me.CancelToolStripMenuItem})
        Me.menuSrvs.Name = "menuSrvs"
        Me.menuSrvs.ShowImageMargin = False
        Me.menuSrvs.Size = New System.Drawing.Size(159, 126)
        '
        'AllServeraToolStripMenuItem
        '
        Me.AllServeraToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.AllServeraToolStripMenuItem.Name = "AllServeraToolStripMenuItem"
        Me.AllServeraToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.AllServeraToolStripMenuItem.Text = "All Servers"
        '
        'SelectedServerToolStripMenuItem
        '
        Me.SelectedServerToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.SelectedServerToolStripMenuItem.Name = "SelectedServerToolStripMenuItem"
        Me.SelectedServerToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.SelectedServerToolStripMenuItem.Text = "Selected Server"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(155, 6)
        '
        'CheckedServersToolStripMenuItem
        '
        Me.CheckedServersToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CheckedServersToolStripMenuItem.Name = "CheckedServersToolStripMenuItem"
        Me.CheckedServersToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.CheckedServersToolStripMenuItem.Text = "Checked Servers"
        '
        'UncheckedServersToolStripMenuItem
        '
        Me.UncheckedServersToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UncheckedServersToolStripMenuItem.Name = "UncheckedServersToolStripMenuItem"
        Me.UncheckedServersToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.UncheckedServersToolStripMenuItem.Text = "Unchecked Servers"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(155, 6)
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 248)
        Me.Controls.Add(Me.txtPing)
        Me.Controls.Add(Me.btnOpt)
        Me.Controls.Add(Me.lblAbout2)
        Me.Controls.Add(Me.lblAbout1)
        Me.Controls.Add(Me.lblversion)
        Me.Controls.Add(Me.btnRfrsh)
        Me.Controls.Add(Me.PortFA)
        Me.Controls.Add(Me.ipFA)
        Me.Controls.Add(Me.btnServInfo)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.txtGcom)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnLaunch)
        Me.Controls.Add(Me.lblSelServ)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstServers)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "COD2 Server Manager"
        Me.menu1.ResumeLayout(False)
        Me.menuSrvs.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cSN As System.Windows.Forms.ColumnHeader
    Friend WithEvents cIP As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblSelServ As System.Windows.Forms.Label
    Friend WithEvents btnLaunch As System.Windows.Forms.Button
    Friend WithEvents txtGcom As System.Windows.Forms.TextBox
    Friend WithEvents tmrPressNO As System.Windows.Forms.Timer
    Friend WithEvents tmrCOUNT As System.Windows.Forms.Timer
    Public WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents tmrend As System.Windows.Forms.Timer
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Public WithEvents lstServers As System.Windows.Forms.ListView
    Public WithEvents cStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents ipFA As System.Windows.Forms.TextBox
    Friend WithEvents PortFA As System.Windows.Forms.TextBox
    Public WithEvents btnServInfo As System.Windows.Forms.Button
    Friend WithEvents lblversion As System.Windows.Forms.Label
    Friend WithEvents btnOpt As System.Windows.Forms.Button
    Friend WithEvents tmrBtns As System.Windows.Forms.Timer
    Friend WithEvents lblAbout1 As System.Windows.Forms.Label
    Friend WithEvents lblAbout2 As System.Windows.Forms.Label
    Friend WithEvents txtPing As System.Windows.Forms.TextBox
    Friend WithEvents menu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GetStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServerInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllServersStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnRfrsh As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents JoinServerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckedServersStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UncheckedServersStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServersStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSrvs As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AllServeraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UncheckedServersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckedServersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedServerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
