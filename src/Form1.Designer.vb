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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Status = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ICOError = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ICOYellow = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ICORed = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ICOGreen2 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.About = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitApp = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Status
        '
        Me.Status.AutoSize = True
        Me.Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.Location = New System.Drawing.Point(1, 5)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(100, 20)
        Me.Status.TabIndex = 0
        Me.Status.Text = "Not Synched"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Green"
        '
        'ICOError
        '
        Me.ICOError.Icon = CType(resources.GetObject("ICOError.Icon"), System.Drawing.Icon)
        Me.ICOError.Text = "Error!"
        '
        'ICOYellow
        '
        Me.ICOYellow.Icon = CType(resources.GetObject("ICOYellow.Icon"), System.Drawing.Icon)
        Me.ICOYellow.Text = "Updating"
        '
        'ICORed
        '
        Me.ICORed.Icon = CType(resources.GetObject("ICORed.Icon"), System.Drawing.Icon)
        Me.ICORed.Text = "Synching"
        '
        'ICOGreen2
        '
        Me.ICOGreen2.Icon = CType(resources.GetObject("ICOGreen2.Icon"), System.Drawing.Icon)
        Me.ICOGreen2.Text = "Synched"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.About, Me.ExitApp})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(104, 48)
        '
        'About
        '
        Me.About.Name = "About"
        Me.About.Size = New System.Drawing.Size(152, 22)
        Me.About.Text = "About"
        '
        'ExitApp
        '
        Me.ExitApp.Name = "ExitApp"
        Me.ExitApp.Size = New System.Drawing.Size(231, 22)
        Me.ExitApp.Text = "Exit"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(104, 0)
        Me.Controls.Add(Me.Status)
        Me.Name = "Form1"
        Me.Text = "Sync"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Status As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ICOError As System.Windows.Forms.NotifyIcon
    Friend WithEvents ICOYellow As System.Windows.Forms.NotifyIcon
    Friend WithEvents ICORed As System.Windows.Forms.NotifyIcon
    Friend WithEvents ICOGreen2 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitApp As System.Windows.Forms.ToolStripMenuItem

End Class
