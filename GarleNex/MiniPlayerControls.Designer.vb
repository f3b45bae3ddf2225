<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MiniPlayerControls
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MiniPlayerControls))
        Me.pnlControlBar = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblApplicationName = New System.Windows.Forms.Label()
        Me.controlClose = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.tmrTicker = New System.Windows.Forms.Timer(Me.components)
        Me.btnRW = New System.Windows.Forms.Button()
        Me.btnPlayPause = New System.Windows.Forms.Button()
        Me.btnFF = New System.Windows.Forms.Button()
        Me.btnFullScreen = New System.Windows.Forms.Button()
        Me.pnlControlBar.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlControlBar
        '
        Me.pnlControlBar.BackColor = System.Drawing.Color.Transparent
        Me.pnlControlBar.BackgroundImage = My.Resources.Resources.Control3
        Me.pnlControlBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlControlBar.Controls.Add(Me.PictureBox1)
        Me.pnlControlBar.Controls.Add(Me.lblApplicationName)
        Me.pnlControlBar.Controls.Add(Me.controlClose)
        Me.pnlControlBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlControlBar.Location = New System.Drawing.Point(0, 0)
        Me.pnlControlBar.Name = "pnlControlBar"
        Me.pnlControlBar.Size = New System.Drawing.Size(249, 30)
        Me.pnlControlBar.TabIndex = 33
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'lblApplicationName
        '
        Me.lblApplicationName.AutoSize = True
        Me.lblApplicationName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplicationName.ForeColor = System.Drawing.Color.White
        Me.lblApplicationName.Location = New System.Drawing.Point(34, 9)
        Me.lblApplicationName.Name = "lblApplicationName"
        Me.lblApplicationName.Size = New System.Drawing.Size(113, 13)
        Me.lblApplicationName.TabIndex = 0
        Me.lblApplicationName.Text = "Welmeria MiniPlayer"
        '
        'controlClose
        '
        Me.controlClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.controlClose.FlatAppearance.BorderSize = 0
        Me.controlClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.controlClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.controlClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.controlClose.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.controlClose.ForeColor = System.Drawing.Color.White
        Me.controlClose.Location = New System.Drawing.Point(223, 3)
        Me.controlClose.Margin = New System.Windows.Forms.Padding(0)
        Me.controlClose.Name = "controlClose"
        Me.controlClose.Size = New System.Drawing.Size(25, 25)
        Me.controlClose.TabIndex = 3
        Me.controlClose.Text = "x"
        Me.controlClose.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.controlClose.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Black
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.YellowGreen
        Me.TextBox1.Location = New System.Drawing.Point(10, 48)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(227, 20)
        Me.TextBox1.TabIndex = 99
        Me.TextBox1.Text = "Now Playing: Hello There i think i just soiled your processor... Ooops... tangy..." & _
            "  "
        '
        'tmrTicker
        '
        Me.tmrTicker.Interval = 750
        '
        'btnRW
        '
        Me.btnRW.BackColor = System.Drawing.Color.Transparent
        Me.btnRW.BackgroundImage = CType(resources.GetObject("btnRW.BackgroundImage"), System.Drawing.Image)
        Me.btnRW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRW.ForeColor = System.Drawing.Color.White
        Me.btnRW.Location = New System.Drawing.Point(0, 86)
        Me.btnRW.Name = "btnRW"
        Me.btnRW.Size = New System.Drawing.Size(75, 23)
        Me.btnRW.TabIndex = 3
        Me.btnRW.Text = "<<"
        Me.btnRW.UseVisualStyleBackColor = False
        '
        'btnPlayPause
        '
        Me.btnPlayPause.BackColor = System.Drawing.Color.Transparent
        Me.btnPlayPause.BackgroundImage = CType(resources.GetObject("btnPlayPause.BackgroundImage"), System.Drawing.Image)
        Me.btnPlayPause.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPlayPause.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPlayPause.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayPause.ForeColor = System.Drawing.Color.White
        Me.btnPlayPause.Location = New System.Drawing.Point(73, 86)
        Me.btnPlayPause.Name = "btnPlayPause"
        Me.btnPlayPause.Size = New System.Drawing.Size(103, 23)
        Me.btnPlayPause.TabIndex = 0
        Me.btnPlayPause.Text = "> ||"
        Me.btnPlayPause.UseVisualStyleBackColor = False
        '
        'btnFF
        '
        Me.btnFF.BackColor = System.Drawing.Color.Transparent
        Me.btnFF.BackgroundImage = CType(resources.GetObject("btnFF.BackgroundImage"), System.Drawing.Image)
        Me.btnFF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFF.ForeColor = System.Drawing.Color.White
        Me.btnFF.Location = New System.Drawing.Point(174, 86)
        Me.btnFF.Name = "btnFF"
        Me.btnFF.Size = New System.Drawing.Size(75, 23)
        Me.btnFF.TabIndex = 5
        Me.btnFF.Text = ">>"
        Me.btnFF.UseVisualStyleBackColor = False
        '
        'btnFullScreen
        '
        Me.btnFullScreen.BackColor = System.Drawing.Color.Transparent
        Me.btnFullScreen.BackgroundImage = CType(resources.GetObject("btnFullScreen.BackgroundImage"), System.Drawing.Image)
        Me.btnFullScreen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFullScreen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnFullScreen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFullScreen.ForeColor = System.Drawing.Color.White
        Me.btnFullScreen.Location = New System.Drawing.Point(0, 115)
        Me.btnFullScreen.Name = "btnFullScreen"
        Me.btnFullScreen.Size = New System.Drawing.Size(248, 23)
        Me.btnFullScreen.TabIndex = 6
        Me.btnFullScreen.Text = "Fullscreen"
        Me.btnFullScreen.UseVisualStyleBackColor = False
        '
        'MiniPlayerControls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Magenta
        Me.BackgroundImage = My.Resources.Resources.BG3Idea
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(249, 148)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnFullScreen)
        Me.Controls.Add(Me.btnFF)
        Me.Controls.Add(Me.btnPlayPause)
        Me.Controls.Add(Me.btnRW)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.pnlControlBar)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MiniPlayerControls"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MiniPlayerControls"
        Me.TransparencyKey = System.Drawing.Color.Magenta
        Me.pnlControlBar.ResumeLayout(False)
        Me.pnlControlBar.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlControlBar As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblApplicationName As System.Windows.Forms.Label
    Friend WithEvents controlClose As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents tmrTicker As System.Windows.Forms.Timer
    Friend WithEvents btnRW As System.Windows.Forms.Button
    Friend WithEvents btnPlayPause As System.Windows.Forms.Button
    Friend WithEvents btnFF As System.Windows.Forms.Button
    Friend WithEvents btnFullScreen As System.Windows.Forms.Button
End Class
