Namespace WindowsApplication1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mastermind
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Mastermind))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GO = New System.Windows.Forms.Button()
        Me.cmdC1 = New System.Windows.Forms.Button()
        Me.cmdC2 = New System.Windows.Forms.Button()
        Me.cmdC3 = New System.Windows.Forms.Button()
        Me.cmdC4 = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Button56 = New System.Windows.Forms.Button()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.Button58 = New System.Windows.Forms.Button()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Button60 = New System.Windows.Forms.Button()
        Me.Button61 = New System.Windows.Forms.Button()
        Me.Button62 = New System.Windows.Forms.Button()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Button68 = New System.Windows.Forms.Button()
        Me.Button69 = New System.Windows.Forms.Button()
        Me.Button70 = New System.Windows.Forms.Button()
        Me.Button71 = New System.Windows.Forms.Button()
        Me.Button72 = New System.Windows.Forms.Button()
        Me.Button73 = New System.Windows.Forms.Button()
        Me.Button74 = New System.Windows.Forms.Button()
        Me.Button75 = New System.Windows.Forms.Button()
        Me.Button76 = New System.Windows.Forms.Button()
        Me.Button77 = New System.Windows.Forms.Button()
        Me.Button78 = New System.Windows.Forms.Button()
        Me.Button79 = New System.Windows.Forms.Button()
        Me.Button80 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(13, 59)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(36, 36)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "0"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(55, 59)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(36, 36)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "0"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(97, 59)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(36, 36)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "0"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(139, 59)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(36, 36)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "0"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(13, 101)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(36, 36)
        Me.Button5.TabIndex = 8
        Me.Button5.Text = "0"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(55, 101)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(36, 36)
        Me.Button6.TabIndex = 9
        Me.Button6.Text = "0"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(97, 101)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(36, 36)
        Me.Button7.TabIndex = 10
        Me.Button7.Text = "0"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(139, 101)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(36, 36)
        Me.Button8.TabIndex = 11
        Me.Button8.Text = "0"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(13, 143)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(36, 36)
        Me.Button9.TabIndex = 12
        Me.Button9.Text = "0"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(55, 143)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(36, 36)
        Me.Button10.TabIndex = 13
        Me.Button10.Text = "0"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(97, 143)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(36, 36)
        Me.Button11.TabIndex = 14
        Me.Button11.Text = "0"
        Me.Button11.UseVisualStyleBackColor = True
        Me.Button11.Visible = False
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(139, 143)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(36, 36)
        Me.Button12.TabIndex = 15
        Me.Button12.Text = "0"
        Me.Button12.UseVisualStyleBackColor = True
        Me.Button12.Visible = False
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(13, 185)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(36, 36)
        Me.Button13.TabIndex = 16
        Me.Button13.Text = "0"
        Me.Button13.UseVisualStyleBackColor = True
        Me.Button13.Visible = False
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(55, 185)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(36, 36)
        Me.Button14.TabIndex = 17
        Me.Button14.Text = "0"
        Me.Button14.UseVisualStyleBackColor = True
        Me.Button14.Visible = False
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(97, 185)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(36, 36)
        Me.Button15.TabIndex = 18
        Me.Button15.Text = "0"
        Me.Button15.UseVisualStyleBackColor = True
        Me.Button15.Visible = False
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(139, 185)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(36, 36)
        Me.Button16.TabIndex = 19
        Me.Button16.Text = "0"
        Me.Button16.UseVisualStyleBackColor = True
        Me.Button16.Visible = False
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(13, 227)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(36, 36)
        Me.Button17.TabIndex = 20
        Me.Button17.Text = "0"
        Me.Button17.UseVisualStyleBackColor = True
        Me.Button17.Visible = False
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(55, 227)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(36, 36)
        Me.Button18.TabIndex = 21
        Me.Button18.Text = "0"
        Me.Button18.UseVisualStyleBackColor = True
        Me.Button18.Visible = False
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(97, 227)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(36, 36)
        Me.Button19.TabIndex = 22
        Me.Button19.Text = "0"
        Me.Button19.UseVisualStyleBackColor = True
        Me.Button19.Visible = False
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(139, 227)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(36, 36)
        Me.Button20.TabIndex = 23
        Me.Button20.Text = "0"
        Me.Button20.UseVisualStyleBackColor = True
        Me.Button20.Visible = False
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(13, 269)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(36, 36)
        Me.Button21.TabIndex = 24
        Me.Button21.Text = "0"
        Me.Button21.UseVisualStyleBackColor = True
        Me.Button21.Visible = False
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(55, 269)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(36, 36)
        Me.Button22.TabIndex = 25
        Me.Button22.Text = "0"
        Me.Button22.UseVisualStyleBackColor = True
        Me.Button22.Visible = False
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(97, 269)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(36, 36)
        Me.Button23.TabIndex = 26
        Me.Button23.Text = "0"
        Me.Button23.UseVisualStyleBackColor = True
        Me.Button23.Visible = False
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(139, 269)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(36, 36)
        Me.Button24.TabIndex = 27
        Me.Button24.Text = "0"
        Me.Button24.UseVisualStyleBackColor = True
        Me.Button24.Visible = False
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(13, 311)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(36, 36)
        Me.Button25.TabIndex = 28
        Me.Button25.Text = "0"
        Me.Button25.UseVisualStyleBackColor = True
        Me.Button25.Visible = False
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(55, 311)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(36, 36)
        Me.Button26.TabIndex = 29
        Me.Button26.Text = "0"
        Me.Button26.UseVisualStyleBackColor = True
        Me.Button26.Visible = False
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(97, 311)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(36, 36)
        Me.Button27.TabIndex = 30
        Me.Button27.Text = "0"
        Me.Button27.UseVisualStyleBackColor = True
        Me.Button27.Visible = False
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(139, 311)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(36, 36)
        Me.Button28.TabIndex = 31
        Me.Button28.Text = "0"
        Me.Button28.UseVisualStyleBackColor = True
        Me.Button28.Visible = False
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(13, 353)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(36, 36)
        Me.Button29.TabIndex = 32
        Me.Button29.Text = "0"
        Me.Button29.UseVisualStyleBackColor = True
        Me.Button29.Visible = False
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(55, 353)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(36, 36)
        Me.Button30.TabIndex = 33
        Me.Button30.Text = "0"
        Me.Button30.UseVisualStyleBackColor = True
        Me.Button30.Visible = False
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(97, 353)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(36, 36)
        Me.Button31.TabIndex = 34
        Me.Button31.Text = "0"
        Me.Button31.UseVisualStyleBackColor = True
        Me.Button31.Visible = False
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(139, 353)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(36, 36)
        Me.Button32.TabIndex = 35
        Me.Button32.Text = "0"
        Me.Button32.UseVisualStyleBackColor = True
        Me.Button32.Visible = False
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(13, 395)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(36, 36)
        Me.Button33.TabIndex = 36
        Me.Button33.Text = "0"
        Me.Button33.UseVisualStyleBackColor = True
        Me.Button33.Visible = False
        '
        'Button34
        '
        Me.Button34.Location = New System.Drawing.Point(55, 395)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(36, 36)
        Me.Button34.TabIndex = 37
        Me.Button34.Text = "0"
        Me.Button34.UseVisualStyleBackColor = True
        Me.Button34.Visible = False
        '
        'Button35
        '
        Me.Button35.Location = New System.Drawing.Point(97, 395)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(36, 36)
        Me.Button35.TabIndex = 38
        Me.Button35.Text = "0"
        Me.Button35.UseVisualStyleBackColor = True
        Me.Button35.Visible = False
        '
        'Button36
        '
        Me.Button36.Location = New System.Drawing.Point(139, 395)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(36, 36)
        Me.Button36.TabIndex = 39
        Me.Button36.Text = "0"
        Me.Button36.UseVisualStyleBackColor = True
        Me.Button36.Visible = False
        '
        'Button37
        '
        Me.Button37.Location = New System.Drawing.Point(13, 437)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(36, 36)
        Me.Button37.TabIndex = 40
        Me.Button37.Text = "0"
        Me.Button37.UseVisualStyleBackColor = True
        Me.Button37.Visible = False
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(55, 437)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(36, 36)
        Me.Button38.TabIndex = 41
        Me.Button38.Text = "0"
        Me.Button38.UseVisualStyleBackColor = True
        Me.Button38.Visible = False
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(97, 437)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(36, 36)
        Me.Button39.TabIndex = 42
        Me.Button39.Text = "0"
        Me.Button39.UseVisualStyleBackColor = True
        Me.Button39.Visible = False
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(139, 437)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(36, 36)
        Me.Button40.TabIndex = 43
        Me.Button40.Text = "0"
        Me.Button40.UseVisualStyleBackColor = True
        Me.Button40.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Black", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 30)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "MASTERMIND"
        '
        'GO
        '
        Me.GO.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GO.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GO.Location = New System.Drawing.Point(186, 10)
        Me.GO.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.GO.Name = "GO"
        Me.GO.Size = New System.Drawing.Size(39, 40)
        Me.GO.TabIndex = 81
        Me.GO.Text = "GO"
        Me.GO.UseVisualStyleBackColor = True
        '
        'cmdC1
        '
        Me.cmdC1.Enabled = False
        Me.cmdC1.Location = New System.Drawing.Point(13, 518)
        Me.cmdC1.Name = "cmdC1"
        Me.cmdC1.Size = New System.Drawing.Size(36, 37)
        Me.cmdC1.TabIndex = 82
        Me.cmdC1.Text = " "
        Me.cmdC1.UseVisualStyleBackColor = True
        '
        'cmdC2
        '
        Me.cmdC2.Enabled = False
        Me.cmdC2.Location = New System.Drawing.Point(55, 518)
        Me.cmdC2.Name = "cmdC2"
        Me.cmdC2.Size = New System.Drawing.Size(36, 37)
        Me.cmdC2.TabIndex = 83
        Me.cmdC2.Text = " "
        Me.cmdC2.UseVisualStyleBackColor = True
        '
        'cmdC3
        '
        Me.cmdC3.Enabled = False
        Me.cmdC3.Location = New System.Drawing.Point(97, 518)
        Me.cmdC3.Name = "cmdC3"
        Me.cmdC3.Size = New System.Drawing.Size(36, 37)
        Me.cmdC3.TabIndex = 84
        Me.cmdC3.Text = " "
        Me.cmdC3.UseVisualStyleBackColor = True
        '
        'cmdC4
        '
        Me.cmdC4.Enabled = False
        Me.cmdC4.Location = New System.Drawing.Point(139, 518)
        Me.cmdC4.Name = "cmdC4"
        Me.cmdC4.Size = New System.Drawing.Size(36, 37)
        Me.cmdC4.TabIndex = 85
        Me.cmdC4.Text = " "
        Me.cmdC4.UseVisualStyleBackColor = True
        '
        'cmdNew
        '
        Me.cmdNew.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.ForeColor = System.Drawing.Color.White
        Me.cmdNew.Location = New System.Drawing.Point(13, 479)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(211, 23)
        Me.cmdNew.TabIndex = 86
        Me.cmdNew.Text = "New Game...."
        Me.cmdNew.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Enabled = False
        Me.Button41.Location = New System.Drawing.Point(208, 79)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(16, 16)
        Me.Button41.TabIndex = 89
        Me.Button41.Text = " "
        Me.Button41.UseVisualStyleBackColor = True
        Me.Button41.Visible = False
        '
        'Button42
        '
        Me.Button42.Enabled = False
        Me.Button42.Location = New System.Drawing.Point(187, 79)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(16, 16)
        Me.Button42.TabIndex = 90
        Me.Button42.Text = " "
        Me.Button42.UseVisualStyleBackColor = True
        Me.Button42.Visible = False
        '
        'Button43
        '
        Me.Button43.Enabled = False
        Me.Button43.Location = New System.Drawing.Point(209, 59)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(16, 16)
        Me.Button43.TabIndex = 91
        Me.Button43.Text = " "
        Me.Button43.UseVisualStyleBackColor = True
        Me.Button43.Visible = False
        '
        'Button44
        '
        Me.Button44.Enabled = False
        Me.Button44.Location = New System.Drawing.Point(187, 59)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(16, 16)
        Me.Button44.TabIndex = 92
        Me.Button44.Text = " "
        Me.Button44.UseVisualStyleBackColor = True
        Me.Button44.Visible = False
        '
        'Button45
        '
        Me.Button45.Enabled = False
        Me.Button45.Location = New System.Drawing.Point(208, 121)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(16, 16)
        Me.Button45.TabIndex = 96
        Me.Button45.Text = " "
        Me.Button45.UseVisualStyleBackColor = True
        Me.Button45.Visible = False
        '
        'Button46
        '
        Me.Button46.Enabled = False
        Me.Button46.Location = New System.Drawing.Point(186, 121)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(16, 16)
        Me.Button46.TabIndex = 95
        Me.Button46.Text = " "
        Me.Button46.UseVisualStyleBackColor = True
        Me.Button46.Visible = False
        '
        'Button47
        '
        Me.Button47.Enabled = False
        Me.Button47.Location = New System.Drawing.Point(208, 101)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(16, 16)
        Me.Button47.TabIndex = 94
        Me.Button47.Text = " "
        Me.Button47.UseVisualStyleBackColor = True
        Me.Button47.Visible = False
        '
        'Button48
        '
        Me.Button48.Enabled = False
        Me.Button48.Location = New System.Drawing.Point(186, 101)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(16, 16)
        Me.Button48.TabIndex = 93
        Me.Button48.Text = " "
        Me.Button48.UseVisualStyleBackColor = True
        Me.Button48.Visible = False
        '
        'Button49
        '
        Me.Button49.Enabled = False
        Me.Button49.Location = New System.Drawing.Point(208, 163)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(16, 16)
        Me.Button49.TabIndex = 100
        Me.Button49.Text = " "
        Me.Button49.UseVisualStyleBackColor = True
        Me.Button49.Visible = False
        '
        'Button50
        '
        Me.Button50.Enabled = False
        Me.Button50.Location = New System.Drawing.Point(186, 163)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(16, 16)
        Me.Button50.TabIndex = 99
        Me.Button50.Text = " "
        Me.Button50.UseVisualStyleBackColor = True
        Me.Button50.Visible = False
        '
        'Button51
        '
        Me.Button51.Enabled = False
        Me.Button51.Location = New System.Drawing.Point(208, 143)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(16, 16)
        Me.Button51.TabIndex = 98
        Me.Button51.Text = " "
        Me.Button51.UseVisualStyleBackColor = True
        Me.Button51.Visible = False
        '
        'Button52
        '
        Me.Button52.Enabled = False
        Me.Button52.Location = New System.Drawing.Point(186, 143)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(16, 16)
        Me.Button52.TabIndex = 97
        Me.Button52.Text = " "
        Me.Button52.UseVisualStyleBackColor = True
        Me.Button52.Visible = False
        '
        'Button53
        '
        Me.Button53.Enabled = False
        Me.Button53.Location = New System.Drawing.Point(208, 205)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(16, 16)
        Me.Button53.TabIndex = 104
        Me.Button53.Text = " "
        Me.Button53.UseVisualStyleBackColor = True
        Me.Button53.Visible = False
        '
        'Button54
        '
        Me.Button54.Enabled = False
        Me.Button54.Location = New System.Drawing.Point(186, 205)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(16, 16)
        Me.Button54.TabIndex = 103
        Me.Button54.Text = " "
        Me.Button54.UseVisualStyleBackColor = True
        Me.Button54.Visible = False
        '
        'Button55
        '
        Me.Button55.Enabled = False
        Me.Button55.Location = New System.Drawing.Point(208, 185)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(16, 16)
        Me.Button55.TabIndex = 102
        Me.Button55.Text = " "
        Me.Button55.UseVisualStyleBackColor = True
        Me.Button55.Visible = False
        '
        'Button56
        '
        Me.Button56.Enabled = False
        Me.Button56.Location = New System.Drawing.Point(186, 185)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(16, 16)
        Me.Button56.TabIndex = 101
        Me.Button56.Text = " "
        Me.Button56.UseVisualStyleBackColor = True
        Me.Button56.Visible = False
        '
        'Button57
        '
        Me.Button57.Enabled = False
        Me.Button57.Location = New System.Drawing.Point(208, 247)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(16, 16)
        Me.Button57.TabIndex = 108
        Me.Button57.Text = " "
        Me.Button57.UseVisualStyleBackColor = True
        Me.Button57.Visible = False
        '
        'Button58
        '
        Me.Button58.Enabled = False
        Me.Button58.Location = New System.Drawing.Point(186, 247)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(16, 16)
        Me.Button58.TabIndex = 107
        Me.Button58.Text = " "
        Me.Button58.UseVisualStyleBackColor = True
        Me.Button58.Visible = False
        '
        'Button59
        '
        Me.Button59.Enabled = False
        Me.Button59.Location = New System.Drawing.Point(208, 227)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(16, 16)
        Me.Button59.TabIndex = 106
        Me.Button59.Text = " "
        Me.Button59.UseVisualStyleBackColor = True
        Me.Button59.Visible = False
        '
        'Button60
        '
        Me.Button60.Enabled = False
        Me.Button60.Location = New System.Drawing.Point(186, 227)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(16, 16)
        Me.Button60.TabIndex = 105
        Me.Button60.Text = " "
        Me.Button60.UseVisualStyleBackColor = True
        Me.Button60.Visible = False
        '
        'Button61
        '
        Me.Button61.Enabled = False
        Me.Button61.Location = New System.Drawing.Point(208, 289)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(16, 16)
        Me.Button61.TabIndex = 112
        Me.Button61.Text = " "
        Me.Button61.UseVisualStyleBackColor = True
        Me.Button61.Visible = False
        '
        'Button62
        '
        Me.Button62.Enabled = False
        Me.Button62.Location = New System.Drawing.Point(186, 289)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(16, 16)
        Me.Button62.TabIndex = 111
        Me.Button62.Text = " "
        Me.Button62.UseVisualStyleBackColor = True
        Me.Button62.Visible = False
        '
        'Button63
        '
        Me.Button63.Enabled = False
        Me.Button63.Location = New System.Drawing.Point(208, 269)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(16, 16)
        Me.Button63.TabIndex = 110
        Me.Button63.Text = " "
        Me.Button63.UseVisualStyleBackColor = True
        Me.Button63.Visible = False
        '
        'Button64
        '
        Me.Button64.Enabled = False
        Me.Button64.Location = New System.Drawing.Point(186, 269)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(16, 16)
        Me.Button64.TabIndex = 109
        Me.Button64.Text = " "
        Me.Button64.UseVisualStyleBackColor = True
        Me.Button64.Visible = False
        '
        'Button65
        '
        Me.Button65.Enabled = False
        Me.Button65.Location = New System.Drawing.Point(208, 331)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(16, 16)
        Me.Button65.TabIndex = 116
        Me.Button65.Text = " "
        Me.Button65.UseVisualStyleBackColor = True
        Me.Button65.Visible = False
        '
        'Button66
        '
        Me.Button66.Enabled = False
        Me.Button66.Location = New System.Drawing.Point(186, 331)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(16, 16)
        Me.Button66.TabIndex = 115
        Me.Button66.Text = " "
        Me.Button66.UseVisualStyleBackColor = True
        Me.Button66.Visible = False
        '
        'Button67
        '
        Me.Button67.Enabled = False
        Me.Button67.Location = New System.Drawing.Point(208, 311)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(16, 16)
        Me.Button67.TabIndex = 114
        Me.Button67.Text = " "
        Me.Button67.UseVisualStyleBackColor = True
        Me.Button67.Visible = False
        '
        'Button68
        '
        Me.Button68.Enabled = False
        Me.Button68.Location = New System.Drawing.Point(186, 311)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(16, 16)
        Me.Button68.TabIndex = 113
        Me.Button68.Text = " "
        Me.Button68.UseVisualStyleBackColor = True
        Me.Button68.Visible = False
        '
        'Button69
        '
        Me.Button69.Enabled = False
        Me.Button69.Location = New System.Drawing.Point(208, 373)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(16, 16)
        Me.Button69.TabIndex = 120
        Me.Button69.Text = " "
        Me.Button69.UseVisualStyleBackColor = True
        Me.Button69.Visible = False
        '
        'Button70
        '
        Me.Button70.Enabled = False
        Me.Button70.Location = New System.Drawing.Point(186, 373)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(16, 16)
        Me.Button70.TabIndex = 119
        Me.Button70.Text = " "
        Me.Button70.UseVisualStyleBackColor = True
        Me.Button70.Visible = False
        '
        'Button71
        '
        Me.Button71.Enabled = False
        Me.Button71.Location = New System.Drawing.Point(208, 353)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(16, 16)
        Me.Button71.TabIndex = 118
        Me.Button71.Text = " "
        Me.Button71.UseVisualStyleBackColor = True
        Me.Button71.Visible = False
        '
        'Button72
        '
        Me.Button72.Enabled = False
        Me.Button72.Location = New System.Drawing.Point(186, 353)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(16, 16)
        Me.Button72.TabIndex = 117
        Me.Button72.Text = " "
        Me.Button72.UseVisualStyleBackColor = True
        Me.Button72.Visible = False
        '
        'Button73
        '
        Me.Button73.Enabled = False
        Me.Button73.Location = New System.Drawing.Point(208, 415)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(16, 16)
        Me.Button73.TabIndex = 124
        Me.Button73.Text = " "
        Me.Button73.UseVisualStyleBackColor = True
        Me.Button73.Visible = False
        '
        'Button74
        '
        Me.Button74.Enabled = False
        Me.Button74.Location = New System.Drawing.Point(186, 415)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(16, 16)
        Me.Button74.TabIndex = 123
        Me.Button74.Text = " "
        Me.Button74.UseVisualStyleBackColor = True
        Me.Button74.Visible = False
        '
        'Button75
        '
        Me.Button75.Enabled = False
        Me.Button75.Location = New System.Drawing.Point(208, 395)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(16, 16)
        Me.Button75.TabIndex = 122
        Me.Button75.Text = " "
        Me.Button75.UseVisualStyleBackColor = True
        Me.Button75.Visible = False
        '
        'Button76
        '
        Me.Button76.Enabled = False
        Me.Button76.Location = New System.Drawing.Point(186, 395)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(16, 16)
        Me.Button76.TabIndex = 121
        Me.Button76.Text = " "
        Me.Button76.UseVisualStyleBackColor = True
        Me.Button76.Visible = False
        '
        'Button77
        '
        Me.Button77.Enabled = False
        Me.Button77.Location = New System.Drawing.Point(208, 457)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(16, 16)
        Me.Button77.TabIndex = 128
        Me.Button77.Text = " "
        Me.Button77.UseVisualStyleBackColor = True
        Me.Button77.Visible = False
        '
        'Button78
        '
        Me.Button78.Enabled = False
        Me.Button78.Location = New System.Drawing.Point(186, 457)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(16, 16)
        Me.Button78.TabIndex = 127
        Me.Button78.Text = " "
        Me.Button78.UseVisualStyleBackColor = True
        Me.Button78.Visible = False
        '
        'Button79
        '
        Me.Button79.Enabled = False
        Me.Button79.Location = New System.Drawing.Point(208, 437)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(16, 16)
        Me.Button79.TabIndex = 126
        Me.Button79.Text = " "
        Me.Button79.UseVisualStyleBackColor = True
        Me.Button79.Visible = False
        '
        'Button80
        '
        Me.Button80.Enabled = False
        Me.Button80.Location = New System.Drawing.Point(187, 437)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(16, 16)
        Me.Button80.TabIndex = 125
        Me.Button80.Text = " "
        Me.Button80.UseVisualStyleBackColor = True
        Me.Button80.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(162, 43)
        Me.PictureBox1.TabIndex = 129
        Me.PictureBox1.TabStop = False
        '
        'Mastermind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(234, 511)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button77)
        Me.Controls.Add(Me.Button78)
        Me.Controls.Add(Me.Button79)
        Me.Controls.Add(Me.Button80)
        Me.Controls.Add(Me.Button73)
        Me.Controls.Add(Me.Button74)
        Me.Controls.Add(Me.Button75)
        Me.Controls.Add(Me.Button76)
        Me.Controls.Add(Me.Button69)
        Me.Controls.Add(Me.Button70)
        Me.Controls.Add(Me.Button71)
        Me.Controls.Add(Me.Button72)
        Me.Controls.Add(Me.Button65)
        Me.Controls.Add(Me.Button66)
        Me.Controls.Add(Me.Button67)
        Me.Controls.Add(Me.Button68)
        Me.Controls.Add(Me.Button61)
        Me.Controls.Add(Me.Button62)
        Me.Controls.Add(Me.Button63)
        Me.Controls.Add(Me.Button64)
        Me.Controls.Add(Me.Button57)
        Me.Controls.Add(Me.Button58)
        Me.Controls.Add(Me.Button59)
        Me.Controls.Add(Me.Button60)
        Me.Controls.Add(Me.Button53)
        Me.Controls.Add(Me.Button54)
        Me.Controls.Add(Me.Button55)
        Me.Controls.Add(Me.Button56)
        Me.Controls.Add(Me.Button49)
        Me.Controls.Add(Me.Button50)
        Me.Controls.Add(Me.Button51)
        Me.Controls.Add(Me.Button52)
        Me.Controls.Add(Me.Button45)
        Me.Controls.Add(Me.Button46)
        Me.Controls.Add(Me.Button47)
        Me.Controls.Add(Me.Button48)
        Me.Controls.Add(Me.Button44)
        Me.Controls.Add(Me.Button43)
        Me.Controls.Add(Me.Button42)
        Me.Controls.Add(Me.Button41)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdC4)
        Me.Controls.Add(Me.cmdC3)
        Me.Controls.Add(Me.cmdC2)
        Me.Controls.Add(Me.cmdC1)
        Me.Controls.Add(Me.GO)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button40)
        Me.Controls.Add(Me.Button39)
        Me.Controls.Add(Me.Button38)
        Me.Controls.Add(Me.Button37)
        Me.Controls.Add(Me.Button36)
        Me.Controls.Add(Me.Button35)
        Me.Controls.Add(Me.Button34)
        Me.Controls.Add(Me.Button33)
        Me.Controls.Add(Me.Button32)
        Me.Controls.Add(Me.Button31)
        Me.Controls.Add(Me.Button30)
        Me.Controls.Add(Me.Button29)
        Me.Controls.Add(Me.Button28)
        Me.Controls.Add(Me.Button27)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me.Button25)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Mastermind"
        Me.Text = "Mastermind"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GO As System.Windows.Forms.Button
    Friend WithEvents cmdC1 As System.Windows.Forms.Button
    Friend WithEvents cmdC2 As System.Windows.Forms.Button
    Friend WithEvents cmdC3 As System.Windows.Forms.Button
    Friend WithEvents cmdC4 As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents Button53 As System.Windows.Forms.Button
    Friend WithEvents Button54 As System.Windows.Forms.Button
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents Button62 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents Button65 As System.Windows.Forms.Button
    Friend WithEvents Button66 As System.Windows.Forms.Button
    Friend WithEvents Button67 As System.Windows.Forms.Button
    Friend WithEvents Button68 As System.Windows.Forms.Button
    Friend WithEvents Button69 As System.Windows.Forms.Button
    Friend WithEvents Button70 As System.Windows.Forms.Button
    Friend WithEvents Button71 As System.Windows.Forms.Button
    Friend WithEvents Button72 As System.Windows.Forms.Button
    Friend WithEvents Button73 As System.Windows.Forms.Button
    Friend WithEvents Button74 As System.Windows.Forms.Button
    Friend WithEvents Button75 As System.Windows.Forms.Button
    Friend WithEvents Button76 As System.Windows.Forms.Button
    Friend WithEvents Button77 As System.Windows.Forms.Button
    Friend WithEvents Button78 As System.Windows.Forms.Button
    Friend WithEvents Button79 As System.Windows.Forms.Button
    Friend WithEvents Button80 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
End Namespace
