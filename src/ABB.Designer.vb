<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ABB
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ABB))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.TéléchargeruneimageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OuvriruneimageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.colImg = New System.Windows.Forms.ToolStripMenuItem
        Me.YToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Ouvriruneimage2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResTrace = New System.Windows.Forms.ToolStripMenuItem
        Me.Enregistrer = New System.Windows.Forms.ToolStripMenuItem
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MiseàjourToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MiseàjourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestaurerlincienstatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContenantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AproposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FenêtreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PositionpardéfautToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.Lguid = New System.Windows.Forms.Label
        Me.ImageABv = New System.Windows.Forms.PictureBox
        Me.ImageABr = New System.Windows.Forms.PictureBox
        Me.ImageABb = New System.Windows.Forms.PictureBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.MainMenu1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ImageABv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageABr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageABb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.Color.SteelBlue
        resources.ApplyResources(Me.MainMenu1, "MainMenu1")
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TéléchargeruneimageToolStripMenuItem, Me.MiseàjourToolStripMenuItem1, Me.AideToolStripMenuItem, Me.FenêtreToolStripMenuItem})
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Tag = "C:\WINDOWS\BDTS220.INI"
        '
        'TéléchargeruneimageToolStripMenuItem
        '
        Me.TéléchargeruneimageToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.TéléchargeruneimageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OuvriruneimageToolStripMenuItem, Me.colImg, Me.YToolStripMenuItem, Me.Ouvriruneimage2ToolStripMenuItem, Me.ResTrace, Me.Enregistrer, Me.QuitterToolStripMenuItem, Me.ToolStripSeparator1})
        Me.TéléchargeruneimageToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.TéléchargeruneimageToolStripMenuItem.Name = "TéléchargeruneimageToolStripMenuItem"
        resources.ApplyResources(Me.TéléchargeruneimageToolStripMenuItem, "TéléchargeruneimageToolStripMenuItem")
        '
        'OuvriruneimageToolStripMenuItem
        '
        Me.OuvriruneimageToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.OuvriruneimageToolStripMenuItem.Name = "OuvriruneimageToolStripMenuItem"
        resources.ApplyResources(Me.OuvriruneimageToolStripMenuItem, "OuvriruneimageToolStripMenuItem")
        '
        'colImg
        '
        Me.colImg.BackColor = System.Drawing.SystemColors.Control
        Me.colImg.ForeColor = System.Drawing.Color.Red
        Me.colImg.Name = "colImg"
        resources.ApplyResources(Me.colImg, "colImg")
        '
        'YToolStripMenuItem
        '
        Me.YToolStripMenuItem.Name = "YToolStripMenuItem"
        resources.ApplyResources(Me.YToolStripMenuItem, "YToolStripMenuItem")
        '
        'Ouvriruneimage2ToolStripMenuItem
        '
        Me.Ouvriruneimage2ToolStripMenuItem.Name = "Ouvriruneimage2ToolStripMenuItem"
        resources.ApplyResources(Me.Ouvriruneimage2ToolStripMenuItem, "Ouvriruneimage2ToolStripMenuItem")
        '
        'ResTrace
        '
        Me.ResTrace.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ResTrace.ForeColor = System.Drawing.Color.Red
        Me.ResTrace.Name = "ResTrace"
        resources.ApplyResources(Me.ResTrace, "ResTrace")
        '
        'Enregistrer
        '
        Me.Enregistrer.Name = "Enregistrer"
        resources.ApplyResources(Me.Enregistrer, "Enregistrer")
        '
        'QuitterToolStripMenuItem
        '
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        resources.ApplyResources(Me.QuitterToolStripMenuItem, "QuitterToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'MiseàjourToolStripMenuItem1
        '
        Me.MiseàjourToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MiseàjourToolStripMenuItem, Me.RestaurerlincienstatusToolStripMenuItem})
        Me.MiseàjourToolStripMenuItem1.ForeColor = System.Drawing.Color.Red
        Me.MiseàjourToolStripMenuItem1.Name = "MiseàjourToolStripMenuItem1"
        resources.ApplyResources(Me.MiseàjourToolStripMenuItem1, "MiseàjourToolStripMenuItem1")
        '
        'MiseàjourToolStripMenuItem
        '
        Me.MiseàjourToolStripMenuItem.Name = "MiseàjourToolStripMenuItem"
        resources.ApplyResources(Me.MiseàjourToolStripMenuItem, "MiseàjourToolStripMenuItem")
        '
        'RestaurerlincienstatusToolStripMenuItem
        '
        Me.RestaurerlincienstatusToolStripMenuItem.Name = "RestaurerlincienstatusToolStripMenuItem"
        resources.ApplyResources(Me.RestaurerlincienstatusToolStripMenuItem, "RestaurerlincienstatusToolStripMenuItem")
        '
        'AideToolStripMenuItem
        '
        Me.AideToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContenantToolStripMenuItem, Me.AproposToolStripMenuItem})
        Me.AideToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.AideToolStripMenuItem.Name = "AideToolStripMenuItem"
        resources.ApplyResources(Me.AideToolStripMenuItem, "AideToolStripMenuItem")
        '
        'ContenantToolStripMenuItem
        '
        Me.ContenantToolStripMenuItem.Name = "ContenantToolStripMenuItem"
        resources.ApplyResources(Me.ContenantToolStripMenuItem, "ContenantToolStripMenuItem")
        '
        'AproposToolStripMenuItem
        '
        Me.AproposToolStripMenuItem.Name = "AproposToolStripMenuItem"
        resources.ApplyResources(Me.AproposToolStripMenuItem, "AproposToolStripMenuItem")
        '
        'FenêtreToolStripMenuItem
        '
        Me.FenêtreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PositionpardéfautToolStripMenuItem})
        Me.FenêtreToolStripMenuItem.Name = "FenêtreToolStripMenuItem"
        resources.ApplyResources(Me.FenêtreToolStripMenuItem, "FenêtreToolStripMenuItem")
        '
        'PositionpardéfautToolStripMenuItem
        '
        Me.PositionpardéfautToolStripMenuItem.Name = "PositionpardéfautToolStripMenuItem"
        resources.ApplyResources(Me.PositionpardéfautToolStripMenuItem, "PositionpardéfautToolStripMenuItem")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripTextBox1, Me.ToolStripSeparator4, Me.ToolStripLabel1})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton1, "ToolStripButton1")
        Me.ToolStripButton1.Name = "ToolStripButton1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton2, "ToolStripButton2")
        Me.ToolStripButton2.Name = "ToolStripButton2"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton3, "ToolStripButton3")
        Me.ToolStripButton3.Name = "ToolStripButton3"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton4, "ToolStripButton4")
        Me.ToolStripButton4.Name = "ToolStripButton4"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton5, "ToolStripButton5")
        Me.ToolStripButton5.Name = "ToolStripButton5"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        resources.ApplyResources(Me.ToolStripTextBox1, "ToolStripTextBox1")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripLabel1
        '
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'Lguid
        '
        resources.ApplyResources(Me.Lguid, "Lguid")
        Me.Lguid.BackColor = System.Drawing.Color.Firebrick
        Me.Lguid.ForeColor = System.Drawing.Color.Lavender
        Me.Lguid.Name = "Lguid"
        '
        'ImageABv
        '
        Me.ImageABv.BackColor = System.Drawing.Color.LightGray
        Me.ImageABv.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.ImageABv, "ImageABv")
        Me.ImageABv.Name = "ImageABv"
        Me.ImageABv.TabStop = False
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
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.PowderBlue
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'ABB
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.ImageABv)
        Me.Controls.Add(Me.ImageABr)
        Me.Controls.Add(Me.ImageABb)
        Me.Controls.Add(Me.Lguid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MainMenu1)
        Me.IsMdiContainer = True
        Me.Name = "ABB"
        Me.MainMenu1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ImageABv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageABr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageABb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TéléchargeruneimageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OuvriruneimageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colImg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ouvriruneimage2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResTrace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Enregistrer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MiseàjourToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiseàjourToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestaurerlincienstatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContenantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AproposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Lguid As System.Windows.Forms.Label
    Friend WithEvents ImageABv As System.Windows.Forms.PictureBox
    Friend WithEvents ImageABr As System.Windows.Forms.PictureBox
    Friend WithEvents ImageABb As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents FenêtreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PositionpardéfautToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
End Class
