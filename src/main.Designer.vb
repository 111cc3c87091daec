<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.listservices = New System.Windows.Forms.ListView()
        Me.thename = New System.Windows.Forms.ColumnHeader()
        Me.thesystename = New System.Windows.Forms.ColumnHeader()
        Me.thestatus = New System.Windows.Forms.ColumnHeader()
        Me.thestartup = New System.Windows.Forms.ColumnHeader()
        Me.contextchoices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutomaticToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisabledToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdditionalInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.btnapply = New System.Windows.Forms.Button()
        Me.btndefaults = New System.Windows.Forms.Button()
        Me.cbotweaks = New System.Windows.Forms.ComboBox()
        Me.chkrestore = New System.Windows.Forms.CheckBox()
        Me.btncustom = New System.Windows.Forms.Button()
        Me.applyprogress = New System.Windows.Forms.ProgressBar()
        Me.timrrestore = New System.Windows.Forms.Timer(Me.components)
        Me.tmrdefaultrestore = New System.Windows.Forms.Timer(Me.components)
        Me.piclogo = New System.Windows.Forms.PictureBox()
        Me.pictwc = New System.Windows.Forms.PictureBox()
        Me.picdonate = New System.Windows.Forms.PictureBox()
        Me.pichelp = New System.Windows.Forms.PictureBox()
        Me.contextchoices.SuspendLayout()
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictwc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picdonate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pichelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'listservices
        '
        Me.listservices.AllowColumnReorder = True
        Me.listservices.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listservices.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.thename, Me.thesystename, Me.thestatus, Me.thestartup})
        Me.listservices.ContextMenuStrip = Me.contextchoices
        Me.listservices.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listservices.FullRowSelect = True
        Me.listservices.GridLines = True
        Me.listservices.Location = New System.Drawing.Point(-1, 0)
        Me.listservices.Name = "listservices"
        Me.listservices.Size = New System.Drawing.Size(954, 528)
        Me.listservices.TabIndex = 3
        Me.listservices.UseCompatibleStateImageBehavior = False
        Me.listservices.View = System.Windows.Forms.View.Details
        '
        'thename
        '
        Me.thename.Text = "Service Name"
        Me.thename.Width = 220
        '
        'thesystename
        '
        Me.thesystename.Text = "Display Name"
        Me.thesystename.Width = 381
        '
        'thestatus
        '
        Me.thestatus.Text = "Current Status"
        Me.thestatus.Width = 159
        '
        'thestartup
        '
        Me.thestartup.Text = "Startup Type"
        Me.thestartup.Width = 172
        '
        'contextchoices
        '
        Me.contextchoices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusToolStripMenuItem, Me.StartupToolStripMenuItem, Me.AdditionalInfoToolStripMenuItem})
        Me.contextchoices.Name = "contextchoices"
        Me.contextchoices.Size = New System.Drawing.Size(154, 70)
        '
        'StatusToolStripMenuItem
        '
        Me.StatusToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartServiceToolStripMenuItem, Me.StopServiceToolStripMenuItem})
        Me.StatusToolStripMenuItem.Name = "StatusToolStripMenuItem"
        Me.StatusToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.StatusToolStripMenuItem.Text = "Status"
        '
        'StartServiceToolStripMenuItem
        '
        Me.StartServiceToolStripMenuItem.Name = "StartServiceToolStripMenuItem"
        Me.StartServiceToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.StartServiceToolStripMenuItem.Text = "Start Service"
        '
        'StopServiceToolStripMenuItem
        '
        Me.StopServiceToolStripMenuItem.Name = "StopServiceToolStripMenuItem"
        Me.StopServiceToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.StopServiceToolStripMenuItem.Text = "Stop Service"
        '
        'StartupToolStripMenuItem
        '
        Me.StartupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualToolStripMenuItem, Me.AutomaticToolStripMenuItem, Me.DisabledToolStripMenuItem})
        Me.StartupToolStripMenuItem.Name = "StartupToolStripMenuItem"
        Me.StartupToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.StartupToolStripMenuItem.Text = "Startup"
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        Me.ManualToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.ManualToolStripMenuItem.Text = "Manual"
        '
        'AutomaticToolStripMenuItem
        '
        Me.AutomaticToolStripMenuItem.Name = "AutomaticToolStripMenuItem"
        Me.AutomaticToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.AutomaticToolStripMenuItem.Text = "Automatic"
        '
        'DisabledToolStripMenuItem
        '
        Me.DisabledToolStripMenuItem.Name = "DisabledToolStripMenuItem"
        Me.DisabledToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.DisabledToolStripMenuItem.Text = "Disabled"
        '
        'AdditionalInfoToolStripMenuItem
        '
        Me.AdditionalInfoToolStripMenuItem.Name = "AdditionalInfoToolStripMenuItem"
        Me.AdditionalInfoToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.AdditionalInfoToolStripMenuItem.Text = "Additional Info"
        '
        'btnexit
        '
        Me.btnexit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.Location = New System.Drawing.Point(876, 589)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(65, 41)
        Me.btnexit.TabIndex = 4
        Me.btnexit.Text = "Close"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'btnapply
        '
        Me.btnapply.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnapply.Location = New System.Drawing.Point(805, 589)
        Me.btnapply.Name = "btnapply"
        Me.btnapply.Size = New System.Drawing.Size(65, 41)
        Me.btnapply.TabIndex = 5
        Me.btnapply.Text = "Apply"
        Me.btnapply.UseVisualStyleBackColor = True
        '
        'btndefaults
        '
        Me.btndefaults.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndefaults.Location = New System.Drawing.Point(734, 589)
        Me.btndefaults.Name = "btndefaults"
        Me.btndefaults.Size = New System.Drawing.Size(65, 41)
        Me.btndefaults.TabIndex = 6
        Me.btndefaults.Text = "Defaults"
        Me.btndefaults.UseVisualStyleBackColor = True
        '
        'cbotweaks
        '
        Me.cbotweaks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbotweaks.FormattingEnabled = True
        Me.cbotweaks.Items.AddRange(New Object() {"Safe Tweaks (The most common)", "Moderate Tweaks (Slightly Advanced)", "Advanced Tweaks (Only for Advanced Users)", "Custom (User Defined)"})
        Me.cbotweaks.Location = New System.Drawing.Point(638, 534)
        Me.cbotweaks.Name = "cbotweaks"
        Me.cbotweaks.Size = New System.Drawing.Size(268, 23)
        Me.cbotweaks.TabIndex = 8
        Me.cbotweaks.Text = "Choose Service Tweaks"
        '
        'chkrestore
        '
        Me.chkrestore.AutoSize = True
        Me.chkrestore.Checked = True
        Me.chkrestore.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkrestore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrestore.Location = New System.Drawing.Point(638, 564)
        Me.chkrestore.Name = "chkrestore"
        Me.chkrestore.Size = New System.Drawing.Size(282, 19)
        Me.chkrestore.TabIndex = 9
        Me.chkrestore.Text = "Create Restore Point Before Applying Changes"
        Me.chkrestore.UseVisualStyleBackColor = True
        '
        'btncustom
        '
        Me.btncustom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncustom.Location = New System.Drawing.Point(638, 589)
        Me.btncustom.Name = "btncustom"
        Me.btncustom.Size = New System.Drawing.Size(90, 41)
        Me.btncustom.TabIndex = 10
        Me.btncustom.Text = "Save List As Custom"
        Me.btncustom.UseVisualStyleBackColor = True
        '
        'applyprogress
        '
        Me.applyprogress.Location = New System.Drawing.Point(-1, 505)
        Me.applyprogress.Name = "applyprogress"
        Me.applyprogress.Size = New System.Drawing.Size(954, 23)
        Me.applyprogress.TabIndex = 11
        Me.applyprogress.Visible = False
        '
        'piclogo
        '
        Me.piclogo.BackgroundImage = My.Resources.Resources.smartlogo
        Me.piclogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.piclogo.Location = New System.Drawing.Point(112, 537)
        Me.piclogo.Name = "piclogo"
        Me.piclogo.Size = New System.Drawing.Size(500, 95)
        Me.piclogo.TabIndex = 51
        Me.piclogo.TabStop = False
        '
        'pictwc
        '
        Me.pictwc.BackgroundImage = My.Resources.Resources.Logo
        Me.pictwc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictwc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictwc.Location = New System.Drawing.Point(12, 536)
        Me.pictwc.Name = "pictwc"
        Me.pictwc.Size = New System.Drawing.Size(167, 28)
        Me.pictwc.TabIndex = 50
        Me.pictwc.TabStop = False
        '
        'picdonate
        '
        Me.picdonate.BackgroundImage = My.Resources.Resources.Donate
        Me.picdonate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picdonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picdonate.Location = New System.Drawing.Point(12, 576)
        Me.picdonate.Name = "picdonate"
        Me.picdonate.Size = New System.Drawing.Size(76, 56)
        Me.picdonate.TabIndex = 47
        Me.picdonate.TabStop = False
        '
        'pichelp
        '
        Me.pichelp.BackgroundImage = My.Resources.Resources.help
        Me.pichelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pichelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pichelp.Location = New System.Drawing.Point(916, 534)
        Me.pichelp.Name = "pichelp"
        Me.pichelp.Size = New System.Drawing.Size(28, 28)
        Me.pichelp.TabIndex = 52
        Me.pichelp.TabStop = False
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(953, 642)
        Me.Controls.Add(Me.applyprogress)
        Me.Controls.Add(Me.btncustom)
        Me.Controls.Add(Me.chkrestore)
        Me.Controls.Add(Me.pichelp)
        Me.Controls.Add(Me.picdonate)
        Me.Controls.Add(Me.pictwc)
        Me.Controls.Add(Me.cbotweaks)
        Me.Controls.Add(Me.btndefaults)
        Me.Controls.Add(Me.btnapply)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.listservices)
        Me.Controls.Add(Me.piclogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMARTv2"
        Me.contextchoices.ResumeLayout(False)
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictwc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picdonate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pichelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents listservices As System.Windows.Forms.ListView
    Friend WithEvents thename As System.Windows.Forms.ColumnHeader
    Friend WithEvents thesystename As System.Windows.Forms.ColumnHeader
    Friend WithEvents thestatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents thestartup As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnapply As System.Windows.Forms.Button
    Friend WithEvents btndefaults As System.Windows.Forms.Button
    Friend WithEvents cbotweaks As System.Windows.Forms.ComboBox
    Friend WithEvents chkrestore As System.Windows.Forms.CheckBox
    Friend WithEvents btncustom As System.Windows.Forms.Button
    Friend WithEvents contextchoices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents StatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutomaticToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisabledToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdditionalInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents applyprogress As System.Windows.Forms.ProgressBar
    Friend WithEvents timrrestore As System.Windows.Forms.Timer
    Friend WithEvents tmrdefaultrestore As System.Windows.Forms.Timer
    Friend WithEvents picdonate As System.Windows.Forms.PictureBox
    Friend WithEvents pictwc As System.Windows.Forms.PictureBox
    Friend WithEvents piclogo As System.Windows.Forms.PictureBox
    Friend WithEvents pichelp As System.Windows.Forms.PictureBox

End Class
