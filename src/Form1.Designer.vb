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
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.LB_Sprites = New System.Windows.Forms.ListBox()
        Me.spr_prev = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.c_ExportSp = New System.Windows.Forms.Button()
        Me.t_spriteInf = New System.Windows.Forms.TextBox()
        Me.TC1 = New System.Windows.Forms.TabControl()
        Me.TP_Editor = New System.Windows.Forms.TabPage()
        Me.LBV = New System.Windows.Forms.Label()
        Me.LGV = New System.Windows.Forms.Label()
        Me.LRV = New System.Windows.Forms.Label()
        Me.C_ApplyChanges = New System.Windows.Forms.Button()
        Me.PB_CurrentPal = New System.Windows.Forms.PictureBox()
        Me.P_Pallete = New System.Windows.Forms.Panel()
        Me.MainPanel = New System.Windows.Forms.Panel()
        Me.PB_CurrentPal2 = New System.Windows.Forms.PictureBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.C_AnimStop = New System.Windows.Forms.Button()
        Me.C_AnimStart = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.t_animspeed = New System.Windows.Forms.TextBox()
        Me.TB_AnimSpeed = New System.Windows.Forms.TrackBar()
        Me.CB_Stop = New System.Windows.Forms.ComboBox()
        Me.CB_Start = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PB_AnimPreview = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LV_Sprites = New System.Windows.Forms.ListView()
        Me.sprite_preview = New System.Windows.Forms.ImageList(Me.components)
        Me.RB_Icons = New System.Windows.Forms.RadioButton()
        Me.RB_List = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GB_Working = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.spr_prev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TC1.SuspendLayout()
        Me.TP_Editor.SuspendLayout()
        CType(Me.PB_CurrentPal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_CurrentPal2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.TB_AnimSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PB_AnimPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GB_Working.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(777, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ToolStripMenuItem1, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripMenuItem2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.OpenToolStripMenuItem.Text = "O&pen"
        '
        'OFD
        '
        Me.OFD.Filter = "PopTB Sprite DAT|*.dat"
        '
        'LB_Sprites
        '
        Me.LB_Sprites.FormattingEnabled = True
        Me.LB_Sprites.Location = New System.Drawing.Point(6, 36)
        Me.LB_Sprites.Name = "LB_Sprites"
        Me.LB_Sprites.Size = New System.Drawing.Size(166, 290)
        Me.LB_Sprites.TabIndex = 1
        '
        'spr_prev
        '
        Me.spr_prev.BackColor = System.Drawing.SystemColors.ControlText
        Me.spr_prev.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.spr_prev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spr_prev.Location = New System.Drawing.Point(39, 32)
        Me.spr_prev.Name = "spr_prev"
        Me.spr_prev.Size = New System.Drawing.Size(67, 75)
        Me.spr_prev.TabIndex = 2
        Me.spr_prev.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.c_ExportSp)
        Me.GroupBox1.Controls.Add(Me.spr_prev)
        Me.GroupBox1.Location = New System.Drawing.Point(196, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(146, 245)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Preview"
        '
        'c_ExportSp
        '
        Me.c_ExportSp.Location = New System.Drawing.Point(6, 218)
        Me.c_ExportSp.Name = "c_ExportSp"
        Me.c_ExportSp.Size = New System.Drawing.Size(74, 21)
        Me.c_ExportSp.TabIndex = 3
        Me.c_ExportSp.Text = "Export BMP"
        Me.c_ExportSp.UseVisualStyleBackColor = True
        '
        't_spriteInf
        '
        Me.t_spriteInf.Location = New System.Drawing.Point(6, 345)
        Me.t_spriteInf.Multiline = True
        Me.t_spriteInf.Name = "t_spriteInf"
        Me.t_spriteInf.Size = New System.Drawing.Size(166, 70)
        Me.t_spriteInf.TabIndex = 4
        '
        'TC1
        '
        Me.TC1.Controls.Add(Me.TP_Editor)
        Me.TC1.Controls.Add(Me.TabPage1)
        Me.TC1.Location = New System.Drawing.Point(353, 27)
        Me.TC1.Name = "TC1"
        Me.TC1.SelectedIndex = 0
        Me.TC1.Size = New System.Drawing.Size(420, 435)
        Me.TC1.TabIndex = 5
        '
        'TP_Editor
        '
        Me.TP_Editor.Controls.Add(Me.LBV)
        Me.TP_Editor.Controls.Add(Me.LGV)
        Me.TP_Editor.Controls.Add(Me.LRV)
        Me.TP_Editor.Controls.Add(Me.C_ApplyChanges)
        Me.TP_Editor.Controls.Add(Me.PB_CurrentPal)
        Me.TP_Editor.Controls.Add(Me.P_Pallete)
        Me.TP_Editor.Controls.Add(Me.MainPanel)
        Me.TP_Editor.Controls.Add(Me.PB_CurrentPal2)
        Me.TP_Editor.Location = New System.Drawing.Point(4, 22)
        Me.TP_Editor.Name = "TP_Editor"
        Me.TP_Editor.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_Editor.Size = New System.Drawing.Size(412, 409)
        Me.TP_Editor.TabIndex = 1
        Me.TP_Editor.Text = "Editor"
        Me.TP_Editor.UseVisualStyleBackColor = True
        '
        'LBV
        '
        Me.LBV.AutoSize = True
        Me.LBV.Location = New System.Drawing.Point(12, 312)
        Me.LBV.Name = "LBV"
        Me.LBV.Size = New System.Drawing.Size(17, 13)
        Me.LBV.TabIndex = 7
        Me.LBV.Text = "B:"
        '
        'LGV
        '
        Me.LGV.AutoSize = True
        Me.LGV.Location = New System.Drawing.Point(12, 299)
        Me.LGV.Name = "LGV"
        Me.LGV.Size = New System.Drawing.Size(18, 13)
        Me.LGV.TabIndex = 6
        Me.LGV.Text = "G:"
        '
        'LRV
        '
        Me.LRV.AutoSize = True
        Me.LRV.Location = New System.Drawing.Point(12, 286)
        Me.LRV.Name = "LRV"
        Me.LRV.Size = New System.Drawing.Size(18, 13)
        Me.LRV.TabIndex = 5
        Me.LRV.Text = "R:"
        '
        'C_ApplyChanges
        '
        Me.C_ApplyChanges.Location = New System.Drawing.Point(341, 358)
        Me.C_ApplyChanges.Name = "C_ApplyChanges"
        Me.C_ApplyChanges.Size = New System.Drawing.Size(59, 21)
        Me.C_ApplyChanges.TabIndex = 4
        Me.C_ApplyChanges.Text = "Apply"
        Me.C_ApplyChanges.UseVisualStyleBackColor = True
        '
        'PB_CurrentPal
        '
        Me.PB_CurrentPal.BackColor = System.Drawing.SystemColors.ControlText
        Me.PB_CurrentPal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_CurrentPal.Location = New System.Drawing.Point(6, 234)
        Me.PB_CurrentPal.Name = "PB_CurrentPal"
        Me.PB_CurrentPal.Size = New System.Drawing.Size(24, 24)
        Me.PB_CurrentPal.TabIndex = 2
        Me.PB_CurrentPal.TabStop = False
        '
        'P_Pallete
        '
        Me.P_Pallete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_Pallete.Location = New System.Drawing.Point(6, 136)
        Me.P_Pallete.Name = "P_Pallete"
        Me.P_Pallete.Size = New System.Drawing.Size(92, 92)
        Me.P_Pallete.TabIndex = 1
        '
        'MainPanel
        '
        Me.MainPanel.BackColor = System.Drawing.SystemColors.ControlText
        Me.MainPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MainPanel.Location = New System.Drawing.Point(133, 74)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(267, 278)
        Me.MainPanel.TabIndex = 0
        '
        'PB_CurrentPal2
        '
        Me.PB_CurrentPal2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PB_CurrentPal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_CurrentPal2.Location = New System.Drawing.Point(14, 241)
        Me.PB_CurrentPal2.Name = "PB_CurrentPal2"
        Me.PB_CurrentPal2.Size = New System.Drawing.Size(24, 24)
        Me.PB_CurrentPal2.TabIndex = 3
        Me.PB_CurrentPal2.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.C_AnimStop)
        Me.TabPage1.Controls.Add(Me.C_AnimStart)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.CB_Stop)
        Me.TabPage1.Controls.Add(Me.CB_Start)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(412, 409)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Animator"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'C_AnimStop
        '
        Me.C_AnimStop.Location = New System.Drawing.Point(246, 344)
        Me.C_AnimStop.Name = "C_AnimStop"
        Me.C_AnimStop.Size = New System.Drawing.Size(30, 21)
        Me.C_AnimStop.TabIndex = 9
        Me.C_AnimStop.Text = "[ ]"
        Me.C_AnimStop.UseVisualStyleBackColor = True
        '
        'C_AnimStart
        '
        Me.C_AnimStart.Location = New System.Drawing.Point(210, 344)
        Me.C_AnimStart.Name = "C_AnimStart"
        Me.C_AnimStart.Size = New System.Drawing.Size(30, 21)
        Me.C_AnimStart.TabIndex = 8
        Me.C_AnimStart.Text = ">"
        Me.C_AnimStart.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.t_animspeed)
        Me.GroupBox4.Controls.Add(Me.TB_AnimSpeed)
        Me.GroupBox4.Location = New System.Drawing.Point(177, 243)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(135, 87)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Frame Speed"
        '
        't_animspeed
        '
        Me.t_animspeed.Location = New System.Drawing.Point(54, 18)
        Me.t_animspeed.Name = "t_animspeed"
        Me.t_animspeed.Size = New System.Drawing.Size(24, 20)
        Me.t_animspeed.TabIndex = 6
        Me.t_animspeed.Text = "1.0"
        '
        'TB_AnimSpeed
        '
        Me.TB_AnimSpeed.Location = New System.Drawing.Point(4, 40)
        Me.TB_AnimSpeed.Minimum = -10
        Me.TB_AnimSpeed.Name = "TB_AnimSpeed"
        Me.TB_AnimSpeed.Size = New System.Drawing.Size(126, 42)
        Me.TB_AnimSpeed.TabIndex = 5
        '
        'CB_Stop
        '
        Me.CB_Stop.FormattingEnabled = True
        Me.CB_Stop.Location = New System.Drawing.Point(37, 172)
        Me.CB_Stop.Name = "CB_Stop"
        Me.CB_Stop.Size = New System.Drawing.Size(108, 21)
        Me.CB_Stop.TabIndex = 4
        '
        'CB_Start
        '
        Me.CB_Start.FormattingEnabled = True
        Me.CB_Start.Location = New System.Drawing.Point(37, 122)
        Me.CB_Start.Name = "CB_Start"
        Me.CB_Start.Size = New System.Drawing.Size(108, 21)
        Me.CB_Start.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 154)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "End Frame"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(34, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Start Frame"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PB_AnimPreview)
        Me.GroupBox3.Location = New System.Drawing.Point(177, 90)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(135, 147)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Animation Preview"
        '
        'PB_AnimPreview
        '
        Me.PB_AnimPreview.BackColor = System.Drawing.SystemColors.ControlText
        Me.PB_AnimPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PB_AnimPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_AnimPreview.Location = New System.Drawing.Point(34, 36)
        Me.PB_AnimPreview.Name = "PB_AnimPreview"
        Me.PB_AnimPreview.Size = New System.Drawing.Size(67, 75)
        Me.PB_AnimPreview.TabIndex = 3
        Me.PB_AnimPreview.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LV_Sprites)
        Me.GroupBox2.Controls.Add(Me.RB_Icons)
        Me.GroupBox2.Controls.Add(Me.RB_List)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.LB_Sprites)
        Me.GroupBox2.Controls.Add(Me.t_spriteInf)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 32)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(178, 430)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Navigation"
        '
        'LV_Sprites
        '
        Me.LV_Sprites.LargeImageList = Me.sprite_preview
        Me.LV_Sprites.Location = New System.Drawing.Point(6, 36)
        Me.LV_Sprites.MultiSelect = False
        Me.LV_Sprites.Name = "LV_Sprites"
        Me.LV_Sprites.Size = New System.Drawing.Size(166, 290)
        Me.LV_Sprites.TabIndex = 7
        Me.LV_Sprites.UseCompatibleStateImageBehavior = False
        Me.LV_Sprites.Visible = False
        '
        'sprite_preview
        '
        Me.sprite_preview.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.sprite_preview.ImageSize = New System.Drawing.Size(16, 16)
        Me.sprite_preview.TransparentColor = System.Drawing.Color.Transparent
        '
        'RB_Icons
        '
        Me.RB_Icons.AutoSize = True
        Me.RB_Icons.Location = New System.Drawing.Point(53, 17)
        Me.RB_Icons.Name = "RB_Icons"
        Me.RB_Icons.Size = New System.Drawing.Size(84, 17)
        Me.RB_Icons.TabIndex = 8
        Me.RB_Icons.TabStop = True
        Me.RB_Icons.Text = "Icons (slow!)"
        Me.RB_Icons.UseVisualStyleBackColor = True
        '
        'RB_List
        '
        Me.RB_List.AutoSize = True
        Me.RB_List.Checked = True
        Me.RB_List.Location = New System.Drawing.Point(6, 17)
        Me.RB_List.Name = "RB_List"
        Me.RB_List.Size = New System.Drawing.Size(41, 17)
        Me.RB_List.TabIndex = 7
        Me.RB_List.TabStop = True
        Me.RB_List.Text = "List"
        Me.RB_List.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 329)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Sprite details"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(149, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'GB_Working
        '
        Me.GB_Working.Controls.Add(Me.Label4)
        Me.GB_Working.Location = New System.Drawing.Point(196, 299)
        Me.GB_Working.Name = "GB_Working"
        Me.GB_Working.Size = New System.Drawing.Size(145, 62)
        Me.GB_Working.TabIndex = 7
        Me.GB_Working.TabStop = False
        Me.GB_Working.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(49, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Working.."
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(777, 473)
        Me.Controls.Add(Me.GB_Working)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TC1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Sprite Workshop (BETA) - Talbetec Productions"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.spr_prev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TC1.ResumeLayout(False)
        Me.TP_Editor.ResumeLayout(False)
        Me.TP_Editor.PerformLayout()
        CType(Me.PB_CurrentPal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_CurrentPal2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.TB_AnimSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PB_AnimPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GB_Working.ResumeLayout(False)
        Me.GB_Working.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LB_Sprites As System.Windows.Forms.ListBox
    Friend WithEvents spr_prev As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents c_ExportSp As System.Windows.Forms.Button
    Friend WithEvents t_spriteInf As System.Windows.Forms.TextBox
    Friend WithEvents TC1 As System.Windows.Forms.TabControl
    Friend WithEvents TP_Editor As System.Windows.Forms.TabPage
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents P_Pallete As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PB_CurrentPal As System.Windows.Forms.PictureBox
    Friend WithEvents PB_CurrentPal2 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents CB_Stop As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Start As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PB_AnimPreview As System.Windows.Forms.PictureBox
    Friend WithEvents C_AnimStop As System.Windows.Forms.Button
    Friend WithEvents C_AnimStart As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents t_animspeed As System.Windows.Forms.TextBox
    Friend WithEvents TB_AnimSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents C_ApplyChanges As System.Windows.Forms.Button
    Friend WithEvents LBV As System.Windows.Forms.Label
    Friend WithEvents LGV As System.Windows.Forms.Label
    Friend WithEvents LRV As System.Windows.Forms.Label
    Friend WithEvents RB_Icons As System.Windows.Forms.RadioButton
    Friend WithEvents RB_List As System.Windows.Forms.RadioButton
    Friend WithEvents LV_Sprites As System.Windows.Forms.ListView
    Friend WithEvents sprite_preview As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GB_Working As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
