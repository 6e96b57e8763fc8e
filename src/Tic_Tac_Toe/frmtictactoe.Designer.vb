Namespace Tic_Tac_Toe
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtictactoe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtictactoe))
        Me.x1 = New System.Windows.Forms.PictureBox()
        Me.x2 = New System.Windows.Forms.PictureBox()
        Me.x3 = New System.Windows.Forms.PictureBox()
        Me.x4 = New System.Windows.Forms.PictureBox()
        Me.x5 = New System.Windows.Forms.PictureBox()
        Me.x6 = New System.Windows.Forms.PictureBox()
        Me.x7 = New System.Windows.Forms.PictureBox()
        Me.x8 = New System.Windows.Forms.PictureBox()
        Me.x9 = New System.Windows.Forms.PictureBox()
        Me.bb1 = New System.Windows.Forms.PictureBox()
        Me.bb2 = New System.Windows.Forms.PictureBox()
        Me.bb3 = New System.Windows.Forms.PictureBox()
        Me.bb4 = New System.Windows.Forms.PictureBox()
        Me.bb5 = New System.Windows.Forms.PictureBox()
        Me.bb6 = New System.Windows.Forms.PictureBox()
        Me.bb7 = New System.Windows.Forms.PictureBox()
        Me.bb8 = New System.Windows.Forms.PictureBox()
        Me.bb9 = New System.Windows.Forms.PictureBox()
        Me.o1 = New System.Windows.Forms.PictureBox()
        Me.o2 = New System.Windows.Forms.PictureBox()
        Me.o3 = New System.Windows.Forms.PictureBox()
        Me.o4 = New System.Windows.Forms.PictureBox()
        Me.o5 = New System.Windows.Forms.PictureBox()
        Me.o6 = New System.Windows.Forms.PictureBox()
        Me.o7 = New System.Windows.Forms.PictureBox()
        Me.o8 = New System.Windows.Forms.PictureBox()
        Me.o9 = New System.Windows.Forms.PictureBox()
        Me.cmdnewgame = New System.Windows.Forms.Button()
        Me.cmdresetscore = New System.Windows.Forms.Button()
        Me.lblx = New System.Windows.Forms.Label()
        Me.lblo = New System.Windows.Forms.Label()
        Me.lblxscore = New System.Windows.Forms.Label()
        Me.lbloscore = New System.Windows.Forms.Label()
        Me.option1 = New System.Windows.Forms.RadioButton()
        Me.option2 = New System.Windows.Forms.RadioButton()
        Me.display = New System.Windows.Forms.Label()
        Me.twoplay = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.weak = New System.Windows.Forms.CheckBox()
        CType(Me.x1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.x2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.x3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.x4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.x5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.x6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.x7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.x8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.x9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bb1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bb2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bb3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bb4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bb5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bb6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bb7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bb8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bb9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.o1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.o2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.o3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.o4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.o5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.o6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.o7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.o8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.o9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'x1
        '
        Me.x1.Image = CType(resources.GetObject("x1.Image"), System.Drawing.Image)
        Me.x1.Location = New System.Drawing.Point(12, 12)
        Me.x1.Name = "x1"
        Me.x1.Size = New System.Drawing.Size(63, 56)
        Me.x1.TabIndex = 1
        Me.x1.TabStop = False
        Me.x1.Visible = False
        '
        'x2
        '
        Me.x2.Image = CType(resources.GetObject("x2.Image"), System.Drawing.Image)
        Me.x2.Location = New System.Drawing.Point(99, 12)
        Me.x2.Name = "x2"
        Me.x2.Size = New System.Drawing.Size(63, 56)
        Me.x2.TabIndex = 2
        Me.x2.TabStop = False
        Me.x2.Visible = False
        '
        'x3
        '
        Me.x3.Image = CType(resources.GetObject("x3.Image"), System.Drawing.Image)
        Me.x3.Location = New System.Drawing.Point(201, 12)
        Me.x3.Name = "x3"
        Me.x3.Size = New System.Drawing.Size(63, 56)
        Me.x3.TabIndex = 3
        Me.x3.TabStop = False
        Me.x3.Visible = False
        '
        'x4
        '
        Me.x4.Image = CType(resources.GetObject("x4.Image"), System.Drawing.Image)
        Me.x4.Location = New System.Drawing.Point(12, 98)
        Me.x4.Name = "x4"
        Me.x4.Size = New System.Drawing.Size(63, 56)
        Me.x4.TabIndex = 4
        Me.x4.TabStop = False
        Me.x4.Visible = False
        '
        'x5
        '
        Me.x5.Image = CType(resources.GetObject("x5.Image"), System.Drawing.Image)
        Me.x5.Location = New System.Drawing.Point(99, 98)
        Me.x5.Name = "x5"
        Me.x5.Size = New System.Drawing.Size(63, 56)
        Me.x5.TabIndex = 5
        Me.x5.TabStop = False
        Me.x5.Visible = False
        '
        'x6
        '
        Me.x6.Image = CType(resources.GetObject("x6.Image"), System.Drawing.Image)
        Me.x6.Location = New System.Drawing.Point(201, 98)
        Me.x6.Name = "x6"
        Me.x6.Size = New System.Drawing.Size(63, 56)
        Me.x6.TabIndex = 6
        Me.x6.TabStop = False
        Me.x6.Visible = False
        '
        'x7
        '
        Me.x7.Image = CType(resources.GetObject("x7.Image"), System.Drawing.Image)
        Me.x7.Location = New System.Drawing.Point(12, 186)
        Me.x7.Name = "x7"
        Me.x7.Size = New System.Drawing.Size(63, 56)
        Me.x7.TabIndex = 7
        Me.x7.TabStop = False
        Me.x7.Visible = False
        '
        'x8
        '
        Me.x8.Image = CType(resources.GetObject("x8.Image"), System.Drawing.Image)
        Me.x8.Location = New System.Drawing.Point(99, 181)
        Me.x8.Name = "x8"
        Me.x8.Size = New System.Drawing.Size(63, 56)
        Me.x8.TabIndex = 8
        Me.x8.TabStop = False
        Me.x8.Visible = False
        '
        'x9
        '
        Me.x9.Image = CType(resources.GetObject("x9.Image"), System.Drawing.Image)
        Me.x9.Location = New System.Drawing.Point(201, 181)
        Me.x9.Name = "x9"
        Me.x9.Size = New System.Drawing.Size(63, 56)
        Me.x9.TabIndex = 9
        Me.x9.TabStop = False
        Me.x9.Visible = False
        '
        'bb1
        '
        Me.bb1.Image = CType(resources.GetObject("bb1.Image"), System.Drawing.Image)
        Me.bb1.Location = New System.Drawing.Point(0, 0)
        Me.bb1.Name = "bb1"
        Me.bb1.Size = New System.Drawing.Size(86, 81)
        Me.bb1.TabIndex = 10
        Me.bb1.TabStop = False
        '
        'bb2
        '
        Me.bb2.Image = CType(resources.GetObject("bb2.Image"), System.Drawing.Image)
        Me.bb2.Location = New System.Drawing.Point(99, 0)
        Me.bb2.Name = "bb2"
        Me.bb2.Size = New System.Drawing.Size(79, 81)
        Me.bb2.TabIndex = 11
        Me.bb2.TabStop = False
        '
        'bb3
        '
        Me.bb3.Image = CType(resources.GetObject("bb3.Image"), System.Drawing.Image)
        Me.bb3.Location = New System.Drawing.Point(187, 0)
        Me.bb3.Name = "bb3"
        Me.bb3.Size = New System.Drawing.Size(86, 81)
        Me.bb3.TabIndex = 12
        Me.bb3.TabStop = False
        '
        'bb4
        '
        Me.bb4.Image = CType(resources.GetObject("bb4.Image"), System.Drawing.Image)
        Me.bb4.Location = New System.Drawing.Point(0, 87)
        Me.bb4.Name = "bb4"
        Me.bb4.Size = New System.Drawing.Size(86, 81)
        Me.bb4.TabIndex = 13
        Me.bb4.TabStop = False
        '
        'bb5
        '
        Me.bb5.Image = CType(resources.GetObject("bb5.Image"), System.Drawing.Image)
        Me.bb5.Location = New System.Drawing.Point(99, 87)
        Me.bb5.Name = "bb5"
        Me.bb5.Size = New System.Drawing.Size(79, 81)
        Me.bb5.TabIndex = 14
        Me.bb5.TabStop = False
        '
        'bb6
        '
        Me.bb6.Image = CType(resources.GetObject("bb6.Image"), System.Drawing.Image)
        Me.bb6.Location = New System.Drawing.Point(187, 87)
        Me.bb6.Name = "bb6"
        Me.bb6.Size = New System.Drawing.Size(86, 81)
        Me.bb6.TabIndex = 15
        Me.bb6.TabStop = False
        '
        'bb7
        '
        Me.bb7.Image = CType(resources.GetObject("bb7.Image"), System.Drawing.Image)
        Me.bb7.Location = New System.Drawing.Point(0, 174)
        Me.bb7.Name = "bb7"
        Me.bb7.Size = New System.Drawing.Size(86, 81)
        Me.bb7.TabIndex = 16
        Me.bb7.TabStop = False
        '
        'bb8
        '
        Me.bb8.Image = CType(resources.GetObject("bb8.Image"), System.Drawing.Image)
        Me.bb8.Location = New System.Drawing.Point(99, 174)
        Me.bb8.Name = "bb8"
        Me.bb8.Size = New System.Drawing.Size(79, 81)
        Me.bb8.TabIndex = 17
        Me.bb8.TabStop = False
        '
        'bb9
        '
        Me.bb9.Image = CType(resources.GetObject("bb9.Image"), System.Drawing.Image)
        Me.bb9.Location = New System.Drawing.Point(187, 174)
        Me.bb9.Name = "bb9"
        Me.bb9.Size = New System.Drawing.Size(86, 81)
        Me.bb9.TabIndex = 18
        Me.bb9.TabStop = False
        '
        'o1
        '
        Me.o1.Image = CType(resources.GetObject("o1.Image"), System.Drawing.Image)
        Me.o1.Location = New System.Drawing.Point(12, 12)
        Me.o1.Name = "o1"
        Me.o1.Size = New System.Drawing.Size(63, 56)
        Me.o1.TabIndex = 19
        Me.o1.TabStop = False
        Me.o1.Visible = False
        '
        'o2
        '
        Me.o2.Image = CType(resources.GetObject("o2.Image"), System.Drawing.Image)
        Me.o2.Location = New System.Drawing.Point(99, 12)
        Me.o2.Name = "o2"
        Me.o2.Size = New System.Drawing.Size(63, 56)
        Me.o2.TabIndex = 20
        Me.o2.TabStop = False
        Me.o2.Visible = False
        '
        'o3
        '
        Me.o3.Image = CType(resources.GetObject("o3.Image"), System.Drawing.Image)
        Me.o3.Location = New System.Drawing.Point(201, 12)
        Me.o3.Name = "o3"
        Me.o3.Size = New System.Drawing.Size(63, 56)
        Me.o3.TabIndex = 21
        Me.o3.TabStop = False
        Me.o3.Visible = False
        '
        'o4
        '
        Me.o4.Image = CType(resources.GetObject("o4.Image"), System.Drawing.Image)
        Me.o4.Location = New System.Drawing.Point(12, 98)
        Me.o4.Name = "o4"
        Me.o4.Size = New System.Drawing.Size(63, 56)
        Me.o4.TabIndex = 22
        Me.o4.TabStop = False
        Me.o4.Visible = False
        '
        'o5
        '
        Me.o5.Image = CType(resources.GetObject("o5.Image"), System.Drawing.Image)
        Me.o5.Location = New System.Drawing.Point(99, 98)
        Me.o5.Name = "o5"
        Me.o5.Size = New System.Drawing.Size(63, 56)
        Me.o5.TabIndex = 23
        Me.o5.TabStop = False
        Me.o5.Visible = False
        '
        'o6
        '
        Me.o6.Image = CType(resources.GetObject("o6.Image"), System.Drawing.Image)
        Me.o6.Location = New System.Drawing.Point(201, 98)
        Me.o6.Name = "o6"
        Me.o6.Size = New System.Drawing.Size(63, 56)
        Me.o6.TabIndex = 24
        Me.o6.TabStop = False
        Me.o6.Visible = False
        '
        'o7
        '
        Me.o7.Image = CType(resources.GetObject("o7.Image"), System.Drawing.Image)
        Me.o7.Location = New System.Drawing.Point(12, 181)
        Me.o7.Name = "o7"
        Me.o7.Size = New System.Drawing.Size(63, 56)
        Me.o7.TabIndex = 25
        Me.o7.TabStop = False
        Me.o7.Visible = False
        '
        'o8
        '
        Me.o8.Image = CType(resources.GetObject("o8.Image"), System.Drawing.Image)
        Me.o8.Location = New System.Drawing.Point(99, 181)
        Me.o8.Name = "o8"
        Me.o8.Size = New System.Drawing.Size(63, 56)
        Me.o8.TabIndex = 26
        Me.o8.TabStop = False
        Me.o8.Visible = False
        '
        'o9
        '
        Me.o9.Image = CType(resources.GetObject("o9.Image"), System.Drawing.Image)
        Me.o9.Location = New System.Drawing.Point(201, 181)
        Me.o9.Name = "o9"
        Me.o9.Size = New System.Drawing.Size(63, 56)
        Me.o9.TabIndex = 27
        Me.o9.TabStop = False
        Me.o9.Visible = False
        '
        'cmdnewgame
        '
        Me.cmdnewgame.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnewgame.ForeColor = System.Drawing.Color.Black
        Me.cmdnewgame.Location = New System.Drawing.Point(343, 158)
        Me.cmdnewgame.Name = "cmdnewgame"
        Me.cmdnewgame.Size = New System.Drawing.Size(99, 31)
        Me.cmdnewgame.TabIndex = 28
        Me.cmdnewgame.Text = "New Game"
        Me.cmdnewgame.UseVisualStyleBackColor = True
        Me.cmdnewgame.Visible = False
        '
        'cmdresetscore
        '
        Me.cmdresetscore.Font = New System.Drawing.Font("Comic Sans MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdresetscore.ForeColor = System.Drawing.Color.Black
        Me.cmdresetscore.Location = New System.Drawing.Point(343, 195)
        Me.cmdresetscore.Name = "cmdresetscore"
        Me.cmdresetscore.Size = New System.Drawing.Size(99, 31)
        Me.cmdresetscore.TabIndex = 29
        Me.cmdresetscore.Text = "Reset Score"
        Me.cmdresetscore.UseVisualStyleBackColor = True
        '
        'lblx
        '
        Me.lblx.AutoSize = True
        Me.lblx.Font = New System.Drawing.Font("Comic Sans MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblx.Location = New System.Drawing.Point(292, 12)
        Me.lblx.Name = "lblx"
        Me.lblx.Size = New System.Drawing.Size(96, 20)
        Me.lblx.TabIndex = 32
        Me.lblx.Text = "Score for X:"
        '
        'lblo
        '
        Me.lblo.AutoSize = True
        Me.lblo.Font = New System.Drawing.Font("Comic Sans MS", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblo.Location = New System.Drawing.Point(397, 12)
        Me.lblo.Name = "lblo"
        Me.lblo.Size = New System.Drawing.Size(97, 20)
        Me.lblo.TabIndex = 33
        Me.lblo.Text = "Score for O:"
        '
        'lblxscore
        '
        Me.lblxscore.AutoSize = True
        Me.lblxscore.Font = New System.Drawing.Font("Comic Sans MS", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxscore.ForeColor = System.Drawing.Color.Red
        Me.lblxscore.Location = New System.Drawing.Point(311, 38)
        Me.lblxscore.Name = "lblxscore"
        Me.lblxscore.Size = New System.Drawing.Size(58, 67)
        Me.lblxscore.TabIndex = 34
        Me.lblxscore.Text = "0"
        '
        'lbloscore
        '
        Me.lbloscore.AutoSize = True
        Me.lbloscore.Font = New System.Drawing.Font("Comic Sans MS", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbloscore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbloscore.Location = New System.Drawing.Point(421, 38)
        Me.lbloscore.Name = "lbloscore"
        Me.lbloscore.Size = New System.Drawing.Size(58, 67)
        Me.lbloscore.TabIndex = 35
        Me.lbloscore.Text = "0"
        '
        'option1
        '
        Me.option1.AutoSize = True
        Me.option1.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.option1.ForeColor = System.Drawing.Color.Red
        Me.option1.Location = New System.Drawing.Point(296, 115)
        Me.option1.Name = "option1"
        Me.option1.Size = New System.Drawing.Size(95, 27)
        Me.option1.TabIndex = 36
        Me.option1.TabStop = True
        Me.option1.Text = "Play as X"
        Me.option1.UseVisualStyleBackColor = True
        '
        'option2
        '
        Me.option2.AutoSize = True
        Me.option2.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.option2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.option2.Location = New System.Drawing.Point(401, 115)
        Me.option2.Name = "option2"
        Me.option2.Size = New System.Drawing.Size(96, 27)
        Me.option2.TabIndex = 37
        Me.option2.TabStop = True
        Me.option2.Text = "Play as O"
        Me.option2.UseVisualStyleBackColor = True
        '
        'display
        '
        Me.display.AutoSize = True
        Me.display.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.display.Location = New System.Drawing.Point(12, 271)
        Me.display.Name = "display"
        Me.display.Size = New System.Drawing.Size(0, 26)
        Me.display.TabIndex = 38
        '
        'twoplay
        '
        Me.twoplay.AutoSize = True
        Me.twoplay.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.twoplay.Location = New System.Drawing.Point(323, 232)
        Me.twoplay.Name = "twoplay"
        Me.twoplay.Size = New System.Drawing.Size(165, 27)
        Me.twoplay.TabIndex = 39
        Me.twoplay.Text = "Two Living Players"
        Me.twoplay.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(497, 306)
        Me.PictureBox1.TabIndex = 40
        Me.PictureBox1.TabStop = False
        '
        'weak
        '
        Me.weak.AutoSize = True
        Me.weak.Font = New System.Drawing.Font("Comic Sans MS", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.weak.Location = New System.Drawing.Point(323, 265)
        Me.weak.Name = "weak"
        Me.weak.Size = New System.Drawing.Size(113, 27)
        Me.weak.TabIndex = 41
        Me.weak.Text = "Weaken AI"
        Me.weak.UseVisualStyleBackColor = True
        '
        'frmtictactoe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlText
        Me.ClientSize = New System.Drawing.Size(502, 306)
        Me.Controls.Add(Me.display)
        Me.Controls.Add(Me.weak)
        Me.Controls.Add(Me.twoplay)
        Me.Controls.Add(Me.option2)
        Me.Controls.Add(Me.option1)
        Me.Controls.Add(Me.lbloscore)
        Me.Controls.Add(Me.lblxscore)
        Me.Controls.Add(Me.lblo)
        Me.Controls.Add(Me.lblx)
        Me.Controls.Add(Me.cmdresetscore)
        Me.Controls.Add(Me.cmdnewgame)
        Me.Controls.Add(Me.bb9)
        Me.Controls.Add(Me.bb8)
        Me.Controls.Add(Me.bb7)
        Me.Controls.Add(Me.bb6)
        Me.Controls.Add(Me.bb5)
        Me.Controls.Add(Me.bb4)
        Me.Controls.Add(Me.bb3)
        Me.Controls.Add(Me.bb2)
        Me.Controls.Add(Me.bb1)
        Me.Controls.Add(Me.x1)
        Me.Controls.Add(Me.x2)
        Me.Controls.Add(Me.x3)
        Me.Controls.Add(Me.x6)
        Me.Controls.Add(Me.x5)
        Me.Controls.Add(Me.x4)
        Me.Controls.Add(Me.x7)
        Me.Controls.Add(Me.x8)
        Me.Controls.Add(Me.x9)
        Me.Controls.Add(Me.o1)
        Me.Controls.Add(Me.o2)
        Me.Controls.Add(Me.o3)
        Me.Controls.Add(Me.o4)
        Me.Controls.Add(Me.o5)
        Me.Controls.Add(Me.o6)
        Me.Controls.Add(Me.o7)
        Me.Controls.Add(Me.o8)
        Me.Controls.Add(Me.o9)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtictactoe"
        Me.Opacity = 0.8R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tic Tac Toe                                                           " & _
            "                 - By Belvovo"
        CType(Me.x1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.x2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.x3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.x4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.x5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.x6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.x7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.x8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.x9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bb1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bb2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bb3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bb4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bb5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bb6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bb7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bb8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bb9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.o1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.o2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.o3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.o4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.o5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.o6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.o7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.o8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.o9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents x1 As System.Windows.Forms.PictureBox
    Friend WithEvents x2 As System.Windows.Forms.PictureBox
    Friend WithEvents x3 As System.Windows.Forms.PictureBox
    Friend WithEvents x4 As System.Windows.Forms.PictureBox
    Friend WithEvents x5 As System.Windows.Forms.PictureBox
    Friend WithEvents x6 As System.Windows.Forms.PictureBox
    Friend WithEvents x7 As System.Windows.Forms.PictureBox
    Friend WithEvents x8 As System.Windows.Forms.PictureBox
    Friend WithEvents x9 As System.Windows.Forms.PictureBox
    Friend WithEvents bb1 As System.Windows.Forms.PictureBox
    Friend WithEvents bb2 As System.Windows.Forms.PictureBox
    Friend WithEvents bb3 As System.Windows.Forms.PictureBox
    Friend WithEvents bb4 As System.Windows.Forms.PictureBox
    Friend WithEvents bb5 As System.Windows.Forms.PictureBox
    Friend WithEvents bb6 As System.Windows.Forms.PictureBox
    Friend WithEvents bb7 As System.Windows.Forms.PictureBox
    Friend WithEvents bb8 As System.Windows.Forms.PictureBox
    Friend WithEvents bb9 As System.Windows.Forms.PictureBox
    Friend WithEvents o1 As System.Windows.Forms.PictureBox
    Friend WithEvents o2 As System.Windows.Forms.PictureBox
    Friend WithEvents o3 As System.Windows.Forms.PictureBox
    Friend WithEvents o4 As System.Windows.Forms.PictureBox
    Friend WithEvents o5 As System.Windows.Forms.PictureBox
    Friend WithEvents o6 As System.Windows.Forms.PictureBox
    Friend WithEvents o7 As System.Windows.Forms.PictureBox
    Friend WithEvents o8 As System.Windows.Forms.PictureBox
    Friend WithEvents o9 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdnewgame As System.Windows.Forms.Button
    Friend WithEvents cmdresetscore As System.Windows.Forms.Button
    Friend WithEvents lblx As System.Windows.Forms.Label
    Friend WithEvents lblo As System.Windows.Forms.Label
    Friend WithEvents lblxscore As System.Windows.Forms.Label
    Friend WithEvents lbloscore As System.Windows.Forms.Label
    Friend WithEvents option1 As System.Windows.Forms.RadioButton
    Friend WithEvents option2 As System.Windows.Forms.RadioButton
    Friend WithEvents display As System.Windows.Forms.Label
    Friend WithEvents twoplay As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents weak As System.Windows.Forms.CheckBox

End Class
End Namespace
