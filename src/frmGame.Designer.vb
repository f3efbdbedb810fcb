<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGame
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGame))
        Me.pnlGame = New System.Windows.Forms.Panel()
        Me.wmpEnemyHurt1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpLlamaAtk2 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpLlamaAtk1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpMushAtk2 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpMushAtk1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpHeroHurt1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpHeroAtk2 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpHeroAtk1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpMusic = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpForest = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpEnemyHurt0 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpLlamaAtk0 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpMushAtk0 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpHeroHurt0 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpHeroDeath = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmpHeroAtk0 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblRound = New System.Windows.Forms.Label()
        Me.lblPoints = New System.Windows.Forms.Label()
        Me.lblHealthBar = New System.Windows.Forms.Label()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.lblHealthBorder = New System.Windows.Forms.Label()
        Me.lblHealth = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.timeGame = New System.Windows.Forms.Timer(Me.components)
        Me.pnlGame.SuspendLayout()
        CType(Me.wmpEnemyHurt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpLlamaAtk2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpLlamaAtk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpMushAtk2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpMushAtk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpHeroHurt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpHeroAtk2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpHeroAtk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpMusic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpForest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpEnemyHurt0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpLlamaAtk0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpMushAtk0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpHeroHurt0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpHeroDeath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmpHeroAtk0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlGame
        '
        Me.pnlGame.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlGame.Controls.Add(Me.wmpEnemyHurt1)
        Me.pnlGame.Controls.Add(Me.wmpLlamaAtk2)
        Me.pnlGame.Controls.Add(Me.wmpLlamaAtk1)
        Me.pnlGame.Controls.Add(Me.wmpMushAtk2)
        Me.pnlGame.Controls.Add(Me.wmpMushAtk1)
        Me.pnlGame.Controls.Add(Me.wmpHeroHurt1)
        Me.pnlGame.Controls.Add(Me.wmpHeroAtk2)
        Me.pnlGame.Controls.Add(Me.wmpHeroAtk1)
        Me.pnlGame.Controls.Add(Me.wmpMusic)
        Me.pnlGame.Controls.Add(Me.wmpForest)
        Me.pnlGame.Controls.Add(Me.wmpEnemyHurt0)
        Me.pnlGame.Controls.Add(Me.wmpLlamaAtk0)
        Me.pnlGame.Controls.Add(Me.wmpMushAtk0)
        Me.pnlGame.Controls.Add(Me.wmpHeroHurt0)
        Me.pnlGame.Controls.Add(Me.wmpHeroDeath)
        Me.pnlGame.Controls.Add(Me.wmpHeroAtk0)
        Me.pnlGame.Controls.Add(Me.GroupBox1)
        Me.pnlGame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGame.Location = New System.Drawing.Point(0, 0)
        Me.pnlGame.Name = "pnlGame"
        Me.pnlGame.Size = New System.Drawing.Size(600, 358)
        Me.pnlGame.TabIndex = 0
        '
        'wmpEnemyHurt1
        '
        Me.wmpEnemyHurt1.Enabled = True
        Me.wmpEnemyHurt1.Location = New System.Drawing.Point(124, 186)
        Me.wmpEnemyHurt1.Name = "wmpEnemyHurt1"
        Me.wmpEnemyHurt1.OcxState = CType(resources.GetObject("wmpEnemyHurt1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpEnemyHurt1.Size = New System.Drawing.Size(101, 32)
        Me.wmpEnemyHurt1.TabIndex = 19
        Me.wmpEnemyHurt1.Visible = False
        '
        'wmpLlamaAtk2
        '
        Me.wmpLlamaAtk2.Enabled = True
        Me.wmpLlamaAtk2.Location = New System.Drawing.Point(231, 152)
        Me.wmpLlamaAtk2.Name = "wmpLlamaAtk2"
        Me.wmpLlamaAtk2.OcxState = CType(resources.GetObject("wmpLlamaAtk2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpLlamaAtk2.Size = New System.Drawing.Size(101, 32)
        Me.wmpLlamaAtk2.TabIndex = 18
        Me.wmpLlamaAtk2.Visible = False
        '
        'wmpLlamaAtk1
        '
        Me.wmpLlamaAtk1.Enabled = True
        Me.wmpLlamaAtk1.Location = New System.Drawing.Point(124, 152)
        Me.wmpLlamaAtk1.Name = "wmpLlamaAtk1"
        Me.wmpLlamaAtk1.OcxState = CType(resources.GetObject("wmpLlamaAtk1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpLlamaAtk1.Size = New System.Drawing.Size(101, 32)
        Me.wmpLlamaAtk1.TabIndex = 17
        Me.wmpLlamaAtk1.Visible = False
        '
        'wmpMushAtk2
        '
        Me.wmpMushAtk2.Enabled = True
        Me.wmpMushAtk2.Location = New System.Drawing.Point(231, 118)
        Me.wmpMushAtk2.Name = "wmpMushAtk2"
        Me.wmpMushAtk2.OcxState = CType(resources.GetObject("wmpMushAtk2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpMushAtk2.Size = New System.Drawing.Size(101, 32)
        Me.wmpMushAtk2.TabIndex = 14
        Me.wmpMushAtk2.Visible = False
        '
        'wmpMushAtk1
        '
        Me.wmpMushAtk1.Enabled = True
        Me.wmpMushAtk1.Location = New System.Drawing.Point(124, 118)
        Me.wmpMushAtk1.Name = "wmpMushAtk1"
        Me.wmpMushAtk1.OcxState = CType(resources.GetObject("wmpMushAtk1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpMushAtk1.Size = New System.Drawing.Size(101, 32)
        Me.wmpMushAtk1.TabIndex = 13
        Me.wmpMushAtk1.Visible = False
        '
        'wmpHeroHurt1
        '
        Me.wmpHeroHurt1.Enabled = True
        Me.wmpHeroHurt1.Location = New System.Drawing.Point(124, 84)
        Me.wmpHeroHurt1.Name = "wmpHeroHurt1"
        Me.wmpHeroHurt1.OcxState = CType(resources.GetObject("wmpHeroHurt1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpHeroHurt1.Size = New System.Drawing.Size(101, 32)
        Me.wmpHeroHurt1.TabIndex = 12
        Me.wmpHeroHurt1.Visible = False
        '
        'wmpHeroAtk2
        '
        Me.wmpHeroAtk2.Enabled = True
        Me.wmpHeroAtk2.Location = New System.Drawing.Point(231, 16)
        Me.wmpHeroAtk2.Name = "wmpHeroAtk2"
        Me.wmpHeroAtk2.OcxState = CType(resources.GetObject("wmpHeroAtk2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpHeroAtk2.Size = New System.Drawing.Size(101, 32)
        Me.wmpHeroAtk2.TabIndex = 11
        Me.wmpHeroAtk2.Visible = False
        '
        'wmpHeroAtk1
        '
        Me.wmpHeroAtk1.Enabled = True
        Me.wmpHeroAtk1.Location = New System.Drawing.Point(124, 16)
        Me.wmpHeroAtk1.Name = "wmpHeroAtk1"
        Me.wmpHeroAtk1.OcxState = CType(resources.GetObject("wmpHeroAtk1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpHeroAtk1.Size = New System.Drawing.Size(101, 32)
        Me.wmpHeroAtk1.TabIndex = 10
        Me.wmpHeroAtk1.Visible = False
        '
        'wmpMusic
        '
        Me.wmpMusic.Enabled = True
        Me.wmpMusic.Location = New System.Drawing.Point(17, 254)
        Me.wmpMusic.Name = "wmpMusic"
        Me.wmpMusic.OcxState = CType(resources.GetObject("wmpMusic.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpMusic.Size = New System.Drawing.Size(101, 32)
        Me.wmpMusic.TabIndex = 8
        Me.wmpMusic.Visible = False
        '
        'wmpForest
        '
        Me.wmpForest.Enabled = True
        Me.wmpForest.Location = New System.Drawing.Point(17, 220)
        Me.wmpForest.Name = "wmpForest"
        Me.wmpForest.OcxState = CType(resources.GetObject("wmpForest.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpForest.Size = New System.Drawing.Size(101, 32)
        Me.wmpForest.TabIndex = 7
        Me.wmpForest.Visible = False
        '
        'wmpEnemyHurt0
        '
        Me.wmpEnemyHurt0.Enabled = True
        Me.wmpEnemyHurt0.Location = New System.Drawing.Point(17, 186)
        Me.wmpEnemyHurt0.Name = "wmpEnemyHurt0"
        Me.wmpEnemyHurt0.OcxState = CType(resources.GetObject("wmpEnemyHurt0.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpEnemyHurt0.Size = New System.Drawing.Size(101, 32)
        Me.wmpEnemyHurt0.TabIndex = 6
        Me.wmpEnemyHurt0.Visible = False
        '
        'wmpLlamaAtk0
        '
        Me.wmpLlamaAtk0.Enabled = True
        Me.wmpLlamaAtk0.Location = New System.Drawing.Point(17, 152)
        Me.wmpLlamaAtk0.Name = "wmpLlamaAtk0"
        Me.wmpLlamaAtk0.OcxState = CType(resources.GetObject("wmpLlamaAtk0.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpLlamaAtk0.Size = New System.Drawing.Size(101, 32)
        Me.wmpLlamaAtk0.TabIndex = 5
        Me.wmpLlamaAtk0.Visible = False
        '
        'wmpMushAtk0
        '
        Me.wmpMushAtk0.Enabled = True
        Me.wmpMushAtk0.Location = New System.Drawing.Point(17, 118)
        Me.wmpMushAtk0.Name = "wmpMushAtk0"
        Me.wmpMushAtk0.OcxState = CType(resources.GetObject("wmpMushAtk0.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpMushAtk0.Size = New System.Drawing.Size(101, 32)
        Me.wmpMushAtk0.TabIndex = 4
        Me.wmpMushAtk0.Visible = False
        '
        'wmpHeroHurt0
        '
        Me.wmpHeroHurt0.Enabled = True
        Me.wmpHeroHurt0.Location = New System.Drawing.Point(17, 84)
        Me.wmpHeroHurt0.Name = "wmpHeroHurt0"
        Me.wmpHeroHurt0.OcxState = CType(resources.GetObject("wmpHeroHurt0.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpHeroHurt0.Size = New System.Drawing.Size(101, 32)
        Me.wmpHeroHurt0.TabIndex = 3
        Me.wmpHeroHurt0.Visible = False
        '
        'wmpHeroDeath
        '
        Me.wmpHeroDeath.Enabled = True
        Me.wmpHeroDeath.Location = New System.Drawing.Point(17, 50)
        Me.wmpHeroDeath.Name = "wmpHeroDeath"
        Me.wmpHeroDeath.OcxState = CType(resources.GetObject("wmpHeroDeath.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpHeroDeath.Size = New System.Drawing.Size(101, 32)
        Me.wmpHeroDeath.TabIndex = 2
        Me.wmpHeroDeath.Visible = False
        '
        'wmpHeroAtk0
        '
        Me.wmpHeroAtk0.Enabled = True
        Me.wmpHeroAtk0.Location = New System.Drawing.Point(17, 16)
        Me.wmpHeroAtk0.Name = "wmpHeroAtk0"
        Me.wmpHeroAtk0.OcxState = CType(resources.GetObject("wmpHeroAtk0.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmpHeroAtk0.Size = New System.Drawing.Size(101, 32)
        Me.wmpHeroAtk0.TabIndex = 1
        Me.wmpHeroAtk0.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Black
        Me.GroupBox1.Controls.Add(Me.lblRound)
        Me.GroupBox1.Controls.Add(Me.lblPoints)
        Me.GroupBox1.Controls.Add(Me.lblHealthBar)
        Me.GroupBox1.Controls.Add(Me.lblTimer)
        Me.GroupBox1.Controls.Add(Me.lblHealthBorder)
        Me.GroupBox1.Controls.Add(Me.lblHealth)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(0, 300)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0, 0, 6, 6)
        Me.GroupBox1.Size = New System.Drawing.Size(600, 58)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblRound
        '
        Me.lblRound.AutoSize = True
        Me.lblRound.BackColor = System.Drawing.Color.Black
        Me.lblRound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRound.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRound.ForeColor = System.Drawing.Color.DarkRed
        Me.lblRound.Location = New System.Drawing.Point(109, 13)
        Me.lblRound.Name = "lblRound"
        Me.lblRound.Size = New System.Drawing.Size(107, 17)
        Me.lblRound.TabIndex = 5
        Me.lblRound.Text = "Round : 1 of 10"
        Me.lblRound.UseCompatibleTextRendering = True
        Me.lblRound.Visible = False
        '
        'lblPoints
        '
        Me.lblPoints.AutoSize = True
        Me.lblPoints.ForeColor = System.Drawing.Color.LightGray
        Me.lblPoints.Location = New System.Drawing.Point(222, 32)
        Me.lblPoints.Name = "lblPoints"
        Me.lblPoints.Size = New System.Drawing.Size(92, 13)
        Me.lblPoints.TabIndex = 4
        Me.lblPoints.Text = "Collected Points : "
        Me.lblPoints.Visible = False
        '
        'lblHealthBar
        '
        Me.lblHealthBar.BackColor = System.Drawing.Color.Red
        Me.lblHealthBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHealthBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHealthBar.ForeColor = System.Drawing.Color.Black
        Me.lblHealthBar.Location = New System.Drawing.Point(14, 34)
        Me.lblHealthBar.Name = "lblHealthBar"
        Me.lblHealthBar.Size = New System.Drawing.Size(200, 13)
        Me.lblHealthBar.TabIndex = 3
        Me.lblHealthBar.Visible = False
        '
        'lblTimer
        '
        Me.lblTimer.AutoSize = True
        Me.lblTimer.ForeColor = System.Drawing.Color.Gray
        Me.lblTimer.Location = New System.Drawing.Point(222, 13)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(92, 13)
        Me.lblTimer.TabIndex = 0
        Me.lblTimer.Text = "Time Remaining : "
        Me.lblTimer.Visible = False
        '
        'lblHealthBorder
        '
        Me.lblHealthBorder.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
        Me.lblHealthBorder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHealthBorder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHealthBorder.ForeColor = System.Drawing.Color.Black
        Me.lblHealthBorder.Location = New System.Drawing.Point(12, 32)
        Me.lblHealthBorder.Name = "lblHealthBorder"
        Me.lblHealthBorder.Size = New System.Drawing.Size(204, 17)
        Me.lblHealthBorder.TabIndex = 2
        Me.lblHealthBorder.Visible = False
        '
        'lblHealth
        '
        Me.lblHealth.AutoSize = True
        Me.lblHealth.BackColor = System.Drawing.Color.Black
        Me.lblHealth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHealth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHealth.ForeColor = System.Drawing.Color.Red
        Me.lblHealth.Location = New System.Drawing.Point(12, 13)
        Me.lblHealth.Name = "lblHealth"
        Me.lblHealth.Size = New System.Drawing.Size(87, 17)
        Me.lblHealth.TabIndex = 1
        Me.lblHealth.Text = "Health : 200"
        Me.lblHealth.UseCompatibleTextRendering = True
        Me.lblHealth.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Location = New System.Drawing.Point(415, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(179, 39)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "PLAY!"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'timeGame
        '
        '
        'frmGame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(600, 358)
        Me.Controls.Add(Me.pnlGame)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(616, 396)
        Me.MinimumSize = New System.Drawing.Size(616, 396)
        Me.Name = "frmGame"
        Me.pnlGame.ResumeLayout(False)
        CType(Me.wmpEnemyHurt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpLlamaAtk2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpLlamaAtk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpMushAtk2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpMushAtk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpHeroHurt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpHeroAtk2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpHeroAtk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpMusic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpForest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpEnemyHurt0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpLlamaAtk0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpMushAtk0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpHeroHurt0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpHeroDeath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmpHeroAtk0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlGame As System.Windows.Forms.Panel
    Friend WithEvents lblTimer As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents timeGame As System.Windows.Forms.Timer
    Friend WithEvents lblPoints As System.Windows.Forms.Label
    Friend WithEvents lblHealthBar As System.Windows.Forms.Label
    Friend WithEvents lblHealthBorder As System.Windows.Forms.Label
    Friend WithEvents lblHealth As System.Windows.Forms.Label
    Friend WithEvents lblRound As System.Windows.Forms.Label
    Friend WithEvents wmpMusic As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpForest As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpEnemyHurt0 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpLlamaAtk0 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpMushAtk0 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpHeroHurt0 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpHeroDeath As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpHeroAtk0 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpHeroAtk2 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpHeroAtk1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpHeroHurt1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpMushAtk2 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpMushAtk1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpLlamaAtk1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpLlamaAtk2 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents wmpEnemyHurt1 As AxWMPLib.AxWindowsMediaPlayer
End Class
