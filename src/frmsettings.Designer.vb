Option Strict On
Option Explicit On


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsettings))
        Me.trackbaropacity = New System.Windows.Forms.TrackBar()
        Me.lblopacity = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.picdonate = New System.Windows.Forms.PictureBox()
        Me.pictwc = New System.Windows.Forms.PictureBox()
        Me.picshadow = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.trackbaropacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picdonate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictwc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picshadow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'trackbaropacity
        '
        Me.trackbaropacity.Location = New System.Drawing.Point(-2, 41)
        Me.trackbaropacity.Maximum = 255
        Me.trackbaropacity.Minimum = 10
        Me.trackbaropacity.Name = "trackbaropacity"
        Me.trackbaropacity.Size = New System.Drawing.Size(397, 45)
        Me.trackbaropacity.TabIndex = 0
        Me.trackbaropacity.Value = 255
        '
        'lblopacity
        '
        Me.lblopacity.AutoSize = True
        Me.lblopacity.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblopacity.Location = New System.Drawing.Point(392, 41)
        Me.lblopacity.Name = "lblopacity"
        Me.lblopacity.Size = New System.Drawing.Size(35, 18)
        Me.lblopacity.TabIndex = 2
        Me.lblopacity.Text = "255"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(407, 18)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Choose a value between 10 and 255 for Taskbar Shadow."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(344, 92)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 45)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'picdonate
        '
        Me.picdonate.BackgroundImage = My.Resources.Donate
        Me.picdonate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picdonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picdonate.Location = New System.Drawing.Point(221, 92)
        Me.picdonate.Name = "picdonate"
        Me.picdonate.Size = New System.Drawing.Size(68, 45)
        Me.picdonate.TabIndex = 51
        Me.picdonate.TabStop = False
        '
        'pictwc
        '
        Me.pictwc.BackgroundImage = My.Resources.Logo
        Me.pictwc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pictwc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pictwc.Location = New System.Drawing.Point(37, 98)
        Me.pictwc.Name = "pictwc"
        Me.pictwc.Size = New System.Drawing.Size(158, 33)
        Me.pictwc.TabIndex = 50
        Me.pictwc.TabStop = False
        '
        'picshadow
        '
        Me.picshadow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picshadow.Location = New System.Drawing.Point(659, 21)
        Me.picshadow.Name = "picshadow"
        Me.picshadow.Size = New System.Drawing.Size(24, 14)
        Me.picshadow.TabIndex = 3
        Me.picshadow.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(412, 15)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "*Donations are for the Developer and not affiliated with The Northwind Review."
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Taskbar Shadow"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(94, 26)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(93, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'frmsettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 174)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.picdonate)
        Me.Controls.Add(Me.pictwc)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picshadow)
        Me.Controls.Add(Me.lblopacity)
        Me.Controls.Add(Me.trackbaropacity)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Taskbar Shadow"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.trackbaropacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picdonate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictwc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picshadow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents trackbaropacity As System.Windows.Forms.TrackBar
    Friend WithEvents lblopacity As System.Windows.Forms.Label
    Friend WithEvents picshadow As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pictwc As System.Windows.Forms.PictureBox
    Friend WithEvents picdonate As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
