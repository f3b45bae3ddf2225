<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateDownloadProgress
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpdateDownloadProgress))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblHeader = New System.Windows.Forms.Label
        Me.lblNewVersion = New System.Windows.Forms.Label
        Me.lblAppName = New System.Windows.Forms.Label
        Me.lblCurVerT = New System.Windows.Forms.Label
        Me.lblCurVer = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.txtDestination = New System.Windows.Forms.TextBox
        Me.lblNewVer = New System.Windows.Forms.Label
        Me.lblNewVerT = New System.Windows.Forms.Label
        Me.lblDestinationT = New System.Windows.Forms.Label
        Me.lblTProg = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.tmrTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = Global.PelneMex.Welmeria.My.Resources.Resources.WelmeriaBackupDLDGUI
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.lblHeader)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(362, 41)
        Me.Panel1.TabIndex = 18
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.White
        Me.lblHeader.Location = New System.Drawing.Point(14, 11)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(145, 18)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Downloading Update"
        '
        'lblNewVersion
        '
        Me.lblNewVersion.AutoSize = True
        Me.lblNewVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewVersion.Location = New System.Drawing.Point(3, 0)
        Me.lblNewVersion.Name = "lblNewVersion"
        Me.lblNewVersion.Size = New System.Drawing.Size(62, 13)
        Me.lblNewVersion.TabIndex = 3
        Me.lblNewVersion.Text = "Application:"
        '
        'lblAppName
        '
        Me.lblAppName.AutoSize = True
        Me.lblAppName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppName.Location = New System.Drawing.Point(91, 0)
        Me.lblAppName.Name = "lblAppName"
        Me.lblAppName.Size = New System.Drawing.Size(54, 13)
        Me.lblAppName.TabIndex = 9
        Me.lblAppName.Text = "Loading..."
        '
        'lblCurVerT
        '
        Me.lblCurVerT.AutoSize = True
        Me.lblCurVerT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurVerT.Location = New System.Drawing.Point(3, 20)
        Me.lblCurVerT.Name = "lblCurVerT"
        Me.lblCurVerT.Size = New System.Drawing.Size(82, 13)
        Me.lblCurVerT.TabIndex = 4
        Me.lblCurVerT.Text = "Current Version:"
        '
        'lblCurVer
        '
        Me.lblCurVer.AutoSize = True
        Me.lblCurVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurVer.Location = New System.Drawing.Point(91, 20)
        Me.lblCurVer.Name = "lblCurVer"
        Me.lblCurVer.Size = New System.Drawing.Size(54, 13)
        Me.lblCurVer.TabIndex = 10
        Me.lblCurVer.Text = "Loading..."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtDestination, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNewVersion, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAppName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCurVerT, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCurVer, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNewVer, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNewVerT, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDestinationT, 0, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 47)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(339, 86)
        Me.TableLayoutPanel1.TabIndex = 20
        '
        'txtDestination
        '
        Me.txtDestination.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDestination.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDestination.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDestination.Location = New System.Drawing.Point(91, 63)
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.ReadOnly = True
        Me.txtDestination.Size = New System.Drawing.Size(247, 13)
        Me.txtDestination.TabIndex = 20
        '
        'lblNewVer
        '
        Me.lblNewVer.AutoSize = True
        Me.lblNewVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewVer.Location = New System.Drawing.Point(91, 40)
        Me.lblNewVer.Name = "lblNewVer"
        Me.lblNewVer.Size = New System.Drawing.Size(54, 13)
        Me.lblNewVer.TabIndex = 11
        Me.lblNewVer.Text = "Loading..."
        '
        'lblNewVerT
        '
        Me.lblNewVerT.AutoSize = True
        Me.lblNewVerT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewVerT.Location = New System.Drawing.Point(3, 40)
        Me.lblNewVerT.Name = "lblNewVerT"
        Me.lblNewVerT.Size = New System.Drawing.Size(70, 13)
        Me.lblNewVerT.TabIndex = 5
        Me.lblNewVerT.Text = "New Version:"
        '
        'lblDestinationT
        '
        Me.lblDestinationT.AutoSize = True
        Me.lblDestinationT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestinationT.Location = New System.Drawing.Point(3, 60)
        Me.lblDestinationT.Name = "lblDestinationT"
        Me.lblDestinationT.Size = New System.Drawing.Size(63, 13)
        Me.lblDestinationT.TabIndex = 8
        Me.lblDestinationT.Text = "Destination:"
        '
        'lblTProg
        '
        Me.lblTProg.AutoSize = True
        Me.lblTProg.Location = New System.Drawing.Point(9, 165)
        Me.lblTProg.Name = "lblTProg"
        Me.lblTProg.Size = New System.Drawing.Size(94, 13)
        Me.lblTProg.TabIndex = 21
        Me.lblTProg.Text = "Starting Download"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 139)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(339, 23)
        Me.ProgressBar1.TabIndex = 17
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(284, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 185)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(362, 30)
        Me.Panel2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkGray
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 184)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(362, 1)
        Me.Panel3.TabIndex = 24
        '
        'tmrTimeout
        '
        Me.tmrTimeout.Interval = 1000
        '
        'UpdateDownloadProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(362, 215)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblTProg)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "UpdateDownloadProgress"
        Me.Text = "Welmeria Update Utility"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblNewVersion As System.Windows.Forms.Label
    Friend WithEvents lblAppName As System.Windows.Forms.Label
    Friend WithEvents lblCurVerT As System.Windows.Forms.Label
    Friend WithEvents lblCurVer As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblNewVer As System.Windows.Forms.Label
    Friend WithEvents lblNewVerT As System.Windows.Forms.Label
    Friend WithEvents lblDestinationT As System.Windows.Forms.Label
    Friend WithEvents lblTProg As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtDestination As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents tmrTimeout As System.Windows.Forms.Timer

End Class
