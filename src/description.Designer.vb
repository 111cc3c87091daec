<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class description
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
        Me.txtdescript = New System.Windows.Forms.TextBox
        Me.btnclosethis = New System.Windows.Forms.Button
        Me.btnwebsearch = New System.Windows.Forms.Button
        Me.lbldisplayname = New System.Windows.Forms.Label
        Me.lblservicename = New System.Windows.Forms.Label
        Me.lblstatus = New System.Windows.Forms.Label
        Me.lblstartuptype = New System.Windows.Forms.Label
        Me.lblloggedon = New System.Windows.Forms.Label
        Me.lbldependent = New System.Windows.Forms.Label
        Me.lblauthor = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnvipers = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtdescript
        '
        Me.txtdescript.BackColor = System.Drawing.SystemColors.Window
        Me.txtdescript.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdescript.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdescript.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtdescript.Location = New System.Drawing.Point(15, 181)
        Me.txtdescript.Multiline = True
        Me.txtdescript.Name = "txtdescript"
        Me.txtdescript.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtdescript.Size = New System.Drawing.Size(536, 103)
        Me.txtdescript.TabIndex = 8
        '
        'btnclosethis
        '
        Me.btnclosethis.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclosethis.Location = New System.Drawing.Point(484, 328)
        Me.btnclosethis.Name = "btnclosethis"
        Me.btnclosethis.Size = New System.Drawing.Size(65, 41)
        Me.btnclosethis.TabIndex = 10
        Me.btnclosethis.Text = "Close"
        Me.btnclosethis.UseVisualStyleBackColor = True
        '
        'btnwebsearch
        '
        Me.btnwebsearch.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnwebsearch.Location = New System.Drawing.Point(363, 328)
        Me.btnwebsearch.Name = "btnwebsearch"
        Me.btnwebsearch.Size = New System.Drawing.Size(115, 41)
        Me.btnwebsearch.TabIndex = 11
        Me.btnwebsearch.Text = "Websearch Service"
        Me.btnwebsearch.UseVisualStyleBackColor = True
        '
        'lbldisplayname
        '
        Me.lbldisplayname.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldisplayname.Location = New System.Drawing.Point(12, 9)
        Me.lbldisplayname.Name = "lbldisplayname"
        Me.lbldisplayname.Size = New System.Drawing.Size(536, 23)
        Me.lbldisplayname.TabIndex = 13
        Me.lbldisplayname.Text = "Display Name:"
        '
        'lblservicename
        '
        Me.lblservicename.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblservicename.Location = New System.Drawing.Point(12, 32)
        Me.lblservicename.Name = "lblservicename"
        Me.lblservicename.Size = New System.Drawing.Size(536, 23)
        Me.lblservicename.TabIndex = 14
        Me.lblservicename.Text = "Service Name:"
        '
        'lblstatus
        '
        Me.lblstatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.Location = New System.Drawing.Point(12, 55)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(536, 23)
        Me.lblstatus.TabIndex = 15
        Me.lblstatus.Text = "Status:"
        '
        'lblstartuptype
        '
        Me.lblstartuptype.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstartuptype.Location = New System.Drawing.Point(12, 78)
        Me.lblstartuptype.Name = "lblstartuptype"
        Me.lblstartuptype.Size = New System.Drawing.Size(536, 23)
        Me.lblstartuptype.TabIndex = 16
        Me.lblstartuptype.Text = "Startup Type:"
        '
        'lblloggedon
        '
        Me.lblloggedon.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblloggedon.Location = New System.Drawing.Point(12, 101)
        Me.lblloggedon.Name = "lblloggedon"
        Me.lblloggedon.Size = New System.Drawing.Size(536, 23)
        Me.lblloggedon.TabIndex = 17
        Me.lblloggedon.Text = "Location:"
        '
        'lbldependent
        '
        Me.lbldependent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldependent.Location = New System.Drawing.Point(12, 147)
        Me.lbldependent.Name = "lbldependent"
        Me.lbldependent.Size = New System.Drawing.Size(536, 23)
        Me.lbldependent.TabIndex = 18
        Me.lbldependent.Text = "Dependent(s):"
        '
        'lblauthor
        '
        Me.lblauthor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblauthor.Location = New System.Drawing.Point(12, 124)
        Me.lblauthor.Name = "lblauthor"
        Me.lblauthor.Size = New System.Drawing.Size(536, 23)
        Me.lblauthor.TabIndex = 19
        Me.lblauthor.Text = "Distibuted by:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(45, 302)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(466, 23)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "If you unsure whether you can safely disable this service, research the service f" & _
            "irst!"
        '
        'btnvipers
        '
        Me.btnvipers.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnvipers.Location = New System.Drawing.Point(242, 328)
        Me.btnvipers.Name = "btnvipers"
        Me.btnvipers.Size = New System.Drawing.Size(115, 41)
        Me.btnvipers.TabIndex = 21
        Me.btnvipers.Text = "Detailed Info via Blackvipers "
        Me.btnvipers.UseVisualStyleBackColor = True
        '
        'description
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(565, 382)
        Me.Controls.Add(Me.btnvipers)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblauthor)
        Me.Controls.Add(Me.lbldependent)
        Me.Controls.Add(Me.lblloggedon)
        Me.Controls.Add(Me.lblstartuptype)
        Me.Controls.Add(Me.lblstatus)
        Me.Controls.Add(Me.lblservicename)
        Me.Controls.Add(Me.lbldisplayname)
        Me.Controls.Add(Me.btnwebsearch)
        Me.Controls.Add(Me.btnclosethis)
        Me.Controls.Add(Me.txtdescript)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "description"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Service Information and Description"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtdescript As System.Windows.Forms.TextBox
    Friend WithEvents btnclosethis As System.Windows.Forms.Button
    Friend WithEvents btnwebsearch As System.Windows.Forms.Button
    Friend WithEvents lbldisplayname As System.Windows.Forms.Label
    Friend WithEvents lblservicename As System.Windows.Forms.Label
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents lblstartuptype As System.Windows.Forms.Label
    Friend WithEvents lblloggedon As System.Windows.Forms.Label
    Friend WithEvents lbldependent As System.Windows.Forms.Label
    Friend WithEvents lblauthor As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnvipers As System.Windows.Forms.Button
End Class
