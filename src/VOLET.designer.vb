<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VOLET
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VOLET))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.rect = New System.Windows.Forms.Label
        Me.LActive = New System.Windows.Forms.Label
        Me.PicMain1 = New System.Windows.Forms.PictureBox
        Me._LB_0 = New System.Windows.Forms.Label
        Me.ImageABv = New System.Windows.Forms.PictureBox
        Me._LB_4 = New System.Windows.Forms.Label
        Me._LB_3 = New System.Windows.Forms.Label
        Me._LB_2 = New System.Windows.Forms.Label
        Me._LB_1 = New System.Windows.Forms.Label
        Me._LB_5 = New System.Windows.Forms.Label
        Me.Image5B = New System.Windows.Forms.PictureBox
        Me.Image4B = New System.Windows.Forms.PictureBox
        Me.Image3B = New System.Windows.Forms.PictureBox
        Me.Image2B = New System.Windows.Forms.PictureBox
        Me.Image1B = New System.Windows.Forms.PictureBox
        Me.ImageABr = New System.Windows.Forms.PictureBox
        Me.ImageABb = New System.Windows.Forms.PictureBox
        Me.Image3B1 = New System.Windows.Forms.PictureBox
        Me.Image3 = New System.Windows.Forms.PictureBox
        Me.Image4 = New System.Windows.Forms.PictureBox
        Me.Image5 = New System.Windows.Forms.PictureBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.Frame1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PicMain1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageABv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image5B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image4B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image3B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image2B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageABr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageABb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image3B1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.BackColor = System.Drawing.Color.SteelBlue
        Me.Frame1.Controls.Add(Me.RadioButton3)
        Me.Frame1.Controls.Add(Me.RadioButton2)
        Me.Frame1.Controls.Add(Me.RadioButton1)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Button7)
        Me.Frame1.Controls.Add(Me.GroupBox2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Check1)
        Me.Frame1.Controls.Add(Me.GroupBox1)
        Me.Frame1.Controls.Add(Me.LActive)
        Me.Frame1.Controls.Add(Me.PicMain1)
        Me.Frame1.Controls.Add(Me._LB_0)
        Me.Frame1.Controls.Add(Me.ImageABv)
        Me.Frame1.Controls.Add(Me._LB_4)
        Me.Frame1.Controls.Add(Me._LB_3)
        Me.Frame1.Controls.Add(Me._LB_2)
        Me.Frame1.Controls.Add(Me._LB_1)
        Me.Frame1.Controls.Add(Me._LB_5)
        Me.Frame1.Controls.Add(Me.Image5B)
        Me.Frame1.Controls.Add(Me.Image4B)
        Me.Frame1.Controls.Add(Me.Image3B)
        Me.Frame1.Controls.Add(Me.Image2B)
        Me.Frame1.Controls.Add(Me.Image1B)
        Me.Frame1.Controls.Add(Me.ImageABr)
        Me.Frame1.Controls.Add(Me.ImageABb)
        Me.Frame1.Controls.Add(Me.Image3B1)
        Me.Frame1.Controls.Add(Me.Image3)
        Me.Frame1.Controls.Add(Me.Image4)
        Me.Frame1.Controls.Add(Me.Image5)
        Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Moccasin
        Me.Label10.Name = "Label10"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.DarkBlue
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Button7.Name = "Button7"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Black
        Me.Label2.ForeColor = System.Drawing.Color.Lime
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Gold
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.White
        Me.ComboBox1.ForeColor = System.Drawing.Color.Blue
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {resources.GetString("ComboBox1.Items"), resources.GetString("ComboBox1.Items1"), resources.GetString("ComboBox1.Items2"), resources.GetString("ComboBox1.Items3"), resources.GetString("ComboBox1.Items4"), resources.GetString("ComboBox1.Items5"), resources.GetString("ComboBox1.Items6"), resources.GetString("ComboBox1.Items7"), resources.GetString("ComboBox1.Items8"), resources.GetString("ComboBox1.Items9"), resources.GetString("ComboBox1.Items10"), resources.GetString("ComboBox1.Items11"), resources.GetString("ComboBox1.Items12"), resources.GetString("ComboBox1.Items13"), resources.GetString("ComboBox1.Items14"), resources.GetString("ComboBox1.Items15"), resources.GetString("ComboBox1.Items16"), resources.GetString("ComboBox1.Items17"), resources.GetString("ComboBox1.Items18"), resources.GetString("ComboBox1.Items19"), resources.GetString("ComboBox1.Items20"), resources.GetString("ComboBox1.Items21"), resources.GetString("ComboBox1.Items22")})
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Gold
        Me.Label3.Image = My.Resources.Resources.tn_earth4
        Me.Label3.Name = "Label3"
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Check1, "Check1")
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Name = "Check1"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.SteelBlue
        Me.GroupBox1.Controls.Add(Me.Combo1)
        Me.GroupBox1.Controls.Add(Me.Combo2)
        Me.GroupBox1.Controls.Add(Me.rect)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.Color.White
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Combo1, "Combo1")
        Me.Combo1.ForeColor = System.Drawing.Color.Blue
        Me.Combo1.FormattingEnabled = True
        Me.Combo1.Name = "Combo1"
        '
        'Combo2
        '
        Me.Combo2.BackColor = System.Drawing.Color.White
        Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Combo2, "Combo2")
        Me.Combo2.ForeColor = System.Drawing.Color.Blue
        Me.Combo2.FormattingEnabled = True
        Me.Combo2.Name = "Combo2"
        '
        'rect
        '
        Me.rect.BackColor = System.Drawing.Color.Gold
        Me.rect.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.rect, "rect")
        Me.rect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rect.Name = "rect"
        '
        'LActive
        '
        Me.LActive.Image = My.Resources.Resources.image4851
        resources.ApplyResources(Me.LActive, "LActive")
        Me.LActive.Name = "LActive"
        '
        'PicMain1
        '
        resources.ApplyResources(Me.PicMain1, "PicMain1")
        Me.PicMain1.Name = "PicMain1"
        Me.PicMain1.TabStop = False
        '
        '_LB_0
        '
        Me._LB_0.BackColor = System.Drawing.Color.WhiteSmoke
        Me._LB_0.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LB_0, "_LB_0")
        Me._LB_0.ForeColor = System.Drawing.Color.Red
        Me._LB_0.Name = "_LB_0"
        Me._LB_0.UseCompatibleTextRendering = True
        '
        'ImageABv
        '
        Me.ImageABv.BackColor = System.Drawing.Color.LightGray
        Me.ImageABv.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ImageABv, "ImageABv")
        Me.ImageABv.Name = "ImageABv"
        Me.ImageABv.TabStop = False
        '
        '_LB_4
        '
        Me._LB_4.BackColor = System.Drawing.Color.WhiteSmoke
        Me._LB_4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LB_4, "_LB_4")
        Me._LB_4.ForeColor = System.Drawing.Color.Red
        Me._LB_4.Name = "_LB_4"
        '
        '_LB_3
        '
        Me._LB_3.BackColor = System.Drawing.Color.WhiteSmoke
        Me._LB_3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LB_3, "_LB_3")
        Me._LB_3.ForeColor = System.Drawing.Color.Red
        Me._LB_3.Name = "_LB_3"
        '
        '_LB_2
        '
        Me._LB_2.BackColor = System.Drawing.Color.WhiteSmoke
        Me._LB_2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LB_2, "_LB_2")
        Me._LB_2.ForeColor = System.Drawing.Color.Red
        Me._LB_2.Name = "_LB_2"
        '
        '_LB_1
        '
        Me._LB_1.BackColor = System.Drawing.Color.WhiteSmoke
        Me._LB_1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LB_1, "_LB_1")
        Me._LB_1.ForeColor = System.Drawing.Color.Red
        Me._LB_1.Name = "_LB_1"
        '
        '_LB_5
        '
        Me._LB_5.BackColor = System.Drawing.Color.WhiteSmoke
        Me._LB_5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me._LB_5, "_LB_5")
        Me._LB_5.ForeColor = System.Drawing.Color.Red
        Me._LB_5.Name = "_LB_5"
        '
        'Image5B
        '
        Me.Image5B.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Image5B, "Image5B")
        Me.Image5B.Name = "Image5B"
        Me.Image5B.TabStop = False
        '
        'Image4B
        '
        Me.Image4B.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Image4B, "Image4B")
        Me.Image4B.Name = "Image4B"
        Me.Image4B.TabStop = False
        '
        'Image3B
        '
        Me.Image3B.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Image3B, "Image3B")
        Me.Image3B.Name = "Image3B"
        Me.Image3B.TabStop = False
        '
        'Image2B
        '
        Me.Image2B.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Image2B, "Image2B")
        Me.Image2B.Name = "Image2B"
        Me.Image2B.TabStop = False
        '
        'Image1B
        '
        Me.Image1B.BackColor = System.Drawing.Color.Transparent
        Me.Image1B.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Image1B, "Image1B")
        Me.Image1B.Name = "Image1B"
        Me.Image1B.TabStop = False
        Me.Image1B.Tag = "10000852"
        '
        'ImageABr
        '
        Me.ImageABr.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ImageABr, "ImageABr")
        Me.ImageABr.Name = "ImageABr"
        Me.ImageABr.TabStop = False
        '
        'ImageABb
        '
        Me.ImageABb.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ImageABb, "ImageABb")
        Me.ImageABb.Name = "ImageABb"
        Me.ImageABb.TabStop = False
        '
        'Image3B1
        '
        Me.Image3B1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Image3B1, "Image3B1")
        Me.Image3B1.Name = "Image3B1"
        Me.Image3B1.TabStop = False
        '
        'Image3
        '
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Image3, "Image3")
        Me.Image3.Name = "Image3"
        Me.Image3.TabStop = False
        '
        'Image4
        '
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Image4, "Image4")
        Me.Image4.Name = "Image4"
        Me.Image4.TabStop = False
        '
        'Image5
        '
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Image5, "Image5")
        Me.Image5.Name = "Image5"
        Me.Image5.TabStop = False
        '
        'RadioButton1
        '
        resources.ApplyResources(Me.RadioButton1, "RadioButton1")
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.TabStop = False
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Name = "RadioButton2"
        '
        'RadioButton3
        '
        resources.ApplyResources(Me.RadioButton3, "RadioButton3")
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.TabStop = False
        '
        'VOLET
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Frame1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "VOLET"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PicMain1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageABv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image5B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image4B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image2B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageABr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageABb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3B1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents rect As System.Windows.Forms.Label
    Friend WithEvents _LB_0 As System.Windows.Forms.Label
    Friend WithEvents _LB_4 As System.Windows.Forms.Label
    Friend WithEvents _LB_3 As System.Windows.Forms.Label
    Friend WithEvents _LB_2 As System.Windows.Forms.Label
    Friend WithEvents _LB_1 As System.Windows.Forms.Label
    Friend WithEvents _LB_5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LActive As System.Windows.Forms.Label
    Friend WithEvents PicMain1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageABv As System.Windows.Forms.PictureBox
    Friend WithEvents Image5B As System.Windows.Forms.PictureBox
    Friend WithEvents Image4B As System.Windows.Forms.PictureBox
    Friend WithEvents Image3B As System.Windows.Forms.PictureBox
    Friend WithEvents Image2B As System.Windows.Forms.PictureBox
    Friend WithEvents Image1B As System.Windows.Forms.PictureBox
    Friend WithEvents ImageABr As System.Windows.Forms.PictureBox
    Friend WithEvents ImageABb As System.Windows.Forms.PictureBox
    Friend WithEvents Image3B1 As System.Windows.Forms.PictureBox
    Friend WithEvents Image3 As System.Windows.Forms.PictureBox
    Friend WithEvents Image4 As System.Windows.Forms.PictureBox
    Friend WithEvents Image5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
End Class
