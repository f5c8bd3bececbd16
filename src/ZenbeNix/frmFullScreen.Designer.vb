Namespace ZenbeNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFullScreen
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFullScreen))
        Me.vpCam15 = New System.Windows.Forms.Panel
        Me.mnuFullScreen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AxSkinForm8 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam14 = New System.Windows.Forms.Panel
        Me.AxSkinForm9 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam13 = New System.Windows.Forms.Panel
        Me.AxSkinForm10 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam12 = New System.Windows.Forms.Panel
        Me.AxSkinForm11 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam11 = New System.Windows.Forms.Panel
        Me.AxSkinForm12 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam10 = New System.Windows.Forms.Panel
        Me.AxSkinForm13 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam9 = New System.Windows.Forms.Panel
        Me.AxSkinForm14 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam8 = New System.Windows.Forms.Panel
        Me.AxSkinForm15 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam7 = New System.Windows.Forms.Panel
        Me.AxSkinForm7 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam6 = New System.Windows.Forms.Panel
        Me.AxSkinForm6 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam5 = New System.Windows.Forms.Panel
        Me.AxSkinForm5 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam4 = New System.Windows.Forms.Panel
        Me.AxSkinForm4 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam3 = New System.Windows.Forms.Panel
        Me.AxSkinForm3 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam2 = New System.Windows.Forms.Panel
        Me.AxSkinForm2 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam1 = New System.Windows.Forms.Panel
        Me.AxSkinForm1 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam0 = New System.Windows.Forms.Panel
        Me.AxSkinForm0 = New AxACTIVESKINLib.AxSkinForm
        Me.vpCam15.SuspendLayout()
        Me.mnuFullScreen.SuspendLayout()
        CType(Me.AxSkinForm8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam14.SuspendLayout()
        CType(Me.AxSkinForm9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam13.SuspendLayout()
        CType(Me.AxSkinForm10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam12.SuspendLayout()
        CType(Me.AxSkinForm11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam11.SuspendLayout()
        CType(Me.AxSkinForm12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam10.SuspendLayout()
        CType(Me.AxSkinForm13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam9.SuspendLayout()
        CType(Me.AxSkinForm14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam8.SuspendLayout()
        CType(Me.AxSkinForm15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam7.SuspendLayout()
        CType(Me.AxSkinForm7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam6.SuspendLayout()
        CType(Me.AxSkinForm6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam5.SuspendLayout()
        CType(Me.AxSkinForm5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam4.SuspendLayout()
        CType(Me.AxSkinForm4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam3.SuspendLayout()
        CType(Me.AxSkinForm3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam2.SuspendLayout()
        CType(Me.AxSkinForm2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam1.SuspendLayout()
        CType(Me.AxSkinForm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vpCam0.SuspendLayout()
        CType(Me.AxSkinForm0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'vpCam15
        '
        Me.vpCam15.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.vpCam15.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam15.Controls.Add(Me.AxSkinForm8)
        Me.vpCam15.Location = New System.Drawing.Point(233, 258)
        Me.vpCam15.Name = "vpCam15"
        Me.vpCam15.Size = New System.Drawing.Size(61, 67)
        Me.vpCam15.TabIndex = 56
        '
        'mnuFullScreen
        '
        Me.mnuFullScreen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReturnToolStripMenuItem})
        Me.mnuFullScreen.Name = "mnuFullScreen"
        Me.mnuFullScreen.Size = New System.Drawing.Size(103, 26)
        '
        'ReturnToolStripMenuItem
        '
        Me.ReturnToolStripMenuItem.Name = "ReturnToolStripMenuItem"
        Me.ReturnToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.ReturnToolStripMenuItem.Text = "Return"
        '
        'AxSkinForm8
        '
        Me.AxSkinForm8.Enabled = True
        Me.AxSkinForm8.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm8.Name = "AxSkinForm8"
        Me.AxSkinForm8.OcxState = CType(resources.GetObject("AxSkinForm8.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm8.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm8.TabIndex = 25
        '
        'vpCam14
        '
        Me.vpCam14.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam14.Controls.Add(Me.AxSkinForm9)
        Me.vpCam14.Location = New System.Drawing.Point(166, 258)
        Me.vpCam14.Name = "vpCam14"
        Me.vpCam14.Size = New System.Drawing.Size(61, 67)
        Me.vpCam14.TabIndex = 55
        '
        'AxSkinForm9
        '
        Me.AxSkinForm9.Enabled = True
        Me.AxSkinForm9.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm9.Name = "AxSkinForm9"
        Me.AxSkinForm9.OcxState = CType(resources.GetObject("AxSkinForm9.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm9.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm9.TabIndex = 25
        '
        'vpCam13
        '
        Me.vpCam13.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam13.Controls.Add(Me.AxSkinForm10)
        Me.vpCam13.Location = New System.Drawing.Point(99, 258)
        Me.vpCam13.Name = "vpCam13"
        Me.vpCam13.Size = New System.Drawing.Size(61, 67)
        Me.vpCam13.TabIndex = 54
        '
        'AxSkinForm10
        '
        Me.AxSkinForm10.Enabled = True
        Me.AxSkinForm10.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm10.Name = "AxSkinForm10"
        Me.AxSkinForm10.OcxState = CType(resources.GetObject("AxSkinForm10.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm10.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm10.TabIndex = 25
        '
        'vpCam12
        '
        Me.vpCam12.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam12.Controls.Add(Me.AxSkinForm11)
        Me.vpCam12.Location = New System.Drawing.Point(32, 258)
        Me.vpCam12.Name = "vpCam12"
        Me.vpCam12.Size = New System.Drawing.Size(61, 67)
        Me.vpCam12.TabIndex = 53
        '
        'AxSkinForm11
        '
        Me.AxSkinForm11.Enabled = True
        Me.AxSkinForm11.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm11.Name = "AxSkinForm11"
        Me.AxSkinForm11.OcxState = CType(resources.GetObject("AxSkinForm11.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm11.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm11.TabIndex = 25
        '
        'vpCam11
        '
        Me.vpCam11.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam11.Controls.Add(Me.AxSkinForm12)
        Me.vpCam11.Location = New System.Drawing.Point(233, 180)
        Me.vpCam11.Name = "vpCam11"
        Me.vpCam11.Size = New System.Drawing.Size(61, 67)
        Me.vpCam11.TabIndex = 52
        '
        'AxSkinForm12
        '
        Me.AxSkinForm12.Enabled = True
        Me.AxSkinForm12.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm12.Name = "AxSkinForm12"
        Me.AxSkinForm12.OcxState = CType(resources.GetObject("AxSkinForm12.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm12.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm12.TabIndex = 25
        '
        'vpCam10
        '
        Me.vpCam10.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam10.Controls.Add(Me.AxSkinForm13)
        Me.vpCam10.Location = New System.Drawing.Point(166, 180)
        Me.vpCam10.Name = "vpCam10"
        Me.vpCam10.Size = New System.Drawing.Size(61, 67)
        Me.vpCam10.TabIndex = 51
        '
        'AxSkinForm13
        '
        Me.AxSkinForm13.Enabled = True
        Me.AxSkinForm13.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm13.Name = "AxSkinForm13"
        Me.AxSkinForm13.OcxState = CType(resources.GetObject("AxSkinForm13.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm13.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm13.TabIndex = 25
        '
        'vpCam9
        '
        Me.vpCam9.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam9.Controls.Add(Me.AxSkinForm14)
        Me.vpCam9.Location = New System.Drawing.Point(99, 180)
        Me.vpCam9.Name = "vpCam9"
        Me.vpCam9.Size = New System.Drawing.Size(61, 67)
        Me.vpCam9.TabIndex = 50
        '
        'AxSkinForm14
        '
        Me.AxSkinForm14.Enabled = True
        Me.AxSkinForm14.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm14.Name = "AxSkinForm14"
        Me.AxSkinForm14.OcxState = CType(resources.GetObject("AxSkinForm14.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm14.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm14.TabIndex = 25
        '
        'vpCam8
        '
        Me.vpCam8.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam8.Controls.Add(Me.AxSkinForm15)
        Me.vpCam8.Location = New System.Drawing.Point(32, 180)
        Me.vpCam8.Name = "vpCam8"
        Me.vpCam8.Size = New System.Drawing.Size(61, 67)
        Me.vpCam8.TabIndex = 49
        '
        'AxSkinForm15
        '
        Me.AxSkinForm15.Enabled = True
        Me.AxSkinForm15.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm15.Name = "AxSkinForm15"
        Me.AxSkinForm15.OcxState = CType(resources.GetObject("AxSkinForm15.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm15.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm15.TabIndex = 25
        '
        'vpCam7
        '
        Me.vpCam7.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam7.Controls.Add(Me.AxSkinForm7)
        Me.vpCam7.Location = New System.Drawing.Point(233, 102)
        Me.vpCam7.Name = "vpCam7"
        Me.vpCam7.Size = New System.Drawing.Size(61, 67)
        Me.vpCam7.TabIndex = 48
        '
        'AxSkinForm7
        '
        Me.AxSkinForm7.Enabled = True
        Me.AxSkinForm7.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm7.Name = "AxSkinForm7"
        Me.AxSkinForm7.OcxState = CType(resources.GetObject("AxSkinForm7.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm7.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm7.TabIndex = 25
        '
        'vpCam6
        '
        Me.vpCam6.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam6.Controls.Add(Me.AxSkinForm6)
        Me.vpCam6.Location = New System.Drawing.Point(166, 102)
        Me.vpCam6.Name = "vpCam6"
        Me.vpCam6.Size = New System.Drawing.Size(61, 67)
        Me.vpCam6.TabIndex = 47
        '
        'AxSkinForm6
        '
        Me.AxSkinForm6.Enabled = True
        Me.AxSkinForm6.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm6.Name = "AxSkinForm6"
        Me.AxSkinForm6.OcxState = CType(resources.GetObject("AxSkinForm6.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm6.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm6.TabIndex = 25
        '
        'vpCam5
        '
        Me.vpCam5.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam5.Controls.Add(Me.AxSkinForm5)
        Me.vpCam5.Location = New System.Drawing.Point(99, 102)
        Me.vpCam5.Name = "vpCam5"
        Me.vpCam5.Size = New System.Drawing.Size(61, 67)
        Me.vpCam5.TabIndex = 46
        '
        'AxSkinForm5
        '
        Me.AxSkinForm5.Enabled = True
        Me.AxSkinForm5.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm5.Name = "AxSkinForm5"
        Me.AxSkinForm5.OcxState = CType(resources.GetObject("AxSkinForm5.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm5.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm5.TabIndex = 25
        '
        'vpCam4
        '
        Me.vpCam4.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam4.Controls.Add(Me.AxSkinForm4)
        Me.vpCam4.Location = New System.Drawing.Point(32, 102)
        Me.vpCam4.Name = "vpCam4"
        Me.vpCam4.Size = New System.Drawing.Size(61, 67)
        Me.vpCam4.TabIndex = 45
        '
        'AxSkinForm4
        '
        Me.AxSkinForm4.Enabled = True
        Me.AxSkinForm4.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm4.Name = "AxSkinForm4"
        Me.AxSkinForm4.OcxState = CType(resources.GetObject("AxSkinForm4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm4.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm4.TabIndex = 25
        '
        'vpCam3
        '
        Me.vpCam3.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam3.Controls.Add(Me.AxSkinForm3)
        Me.vpCam3.Location = New System.Drawing.Point(233, 24)
        Me.vpCam3.Name = "vpCam3"
        Me.vpCam3.Size = New System.Drawing.Size(61, 67)
        Me.vpCam3.TabIndex = 44
        '
        'AxSkinForm3
        '
        Me.AxSkinForm3.Enabled = True
        Me.AxSkinForm3.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm3.Name = "AxSkinForm3"
        Me.AxSkinForm3.OcxState = CType(resources.GetObject("AxSkinForm3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm3.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm3.TabIndex = 25
        '
        'vpCam2
        '
        Me.vpCam2.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam2.Controls.Add(Me.AxSkinForm2)
        Me.vpCam2.Location = New System.Drawing.Point(166, 24)
        Me.vpCam2.Name = "vpCam2"
        Me.vpCam2.Size = New System.Drawing.Size(61, 67)
        Me.vpCam2.TabIndex = 43
        '
        'AxSkinForm2
        '
        Me.AxSkinForm2.Enabled = True
        Me.AxSkinForm2.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm2.Name = "AxSkinForm2"
        Me.AxSkinForm2.OcxState = CType(resources.GetObject("AxSkinForm2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm2.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm2.TabIndex = 25
        '
        'vpCam1
        '
        Me.vpCam1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.vpCam1.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam1.Controls.Add(Me.AxSkinForm1)
        Me.vpCam1.Location = New System.Drawing.Point(99, 24)
        Me.vpCam1.Name = "vpCam1"
        Me.vpCam1.Size = New System.Drawing.Size(61, 67)
        Me.vpCam1.TabIndex = 42
        '
        'AxSkinForm1
        '
        Me.AxSkinForm1.Enabled = True
        Me.AxSkinForm1.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm1.Name = "AxSkinForm1"
        Me.AxSkinForm1.OcxState = CType(resources.GetObject("AxSkinForm1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm1.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm1.TabIndex = 25
        '
        'vpCam0
        '
        Me.vpCam0.ContextMenuStrip = Me.mnuFullScreen
        Me.vpCam0.Controls.Add(Me.AxSkinForm0)
        Me.vpCam0.Location = New System.Drawing.Point(32, 24)
        Me.vpCam0.Name = "vpCam0"
        Me.vpCam0.Size = New System.Drawing.Size(61, 67)
        Me.vpCam0.TabIndex = 41
        '
        'AxSkinForm0
        '
        Me.AxSkinForm0.Enabled = True
        Me.AxSkinForm0.Location = New System.Drawing.Point(14, 17)
        Me.AxSkinForm0.Name = "AxSkinForm0"
        Me.AxSkinForm0.OcxState = CType(resources.GetObject("AxSkinForm0.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSkinForm0.Size = New System.Drawing.Size(32, 32)
        Me.AxSkinForm0.TabIndex = 25
        '
        'frmFullScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(433, 363)
        Me.Controls.Add(Me.vpCam15)
        Me.Controls.Add(Me.vpCam14)
        Me.Controls.Add(Me.vpCam13)
        Me.Controls.Add(Me.vpCam12)
        Me.Controls.Add(Me.vpCam11)
        Me.Controls.Add(Me.vpCam10)
        Me.Controls.Add(Me.vpCam9)
        Me.Controls.Add(Me.vpCam8)
        Me.Controls.Add(Me.vpCam7)
        Me.Controls.Add(Me.vpCam6)
        Me.Controls.Add(Me.vpCam5)
        Me.Controls.Add(Me.vpCam4)
        Me.Controls.Add(Me.vpCam3)
        Me.Controls.Add(Me.vpCam2)
        Me.Controls.Add(Me.vpCam1)
        Me.Controls.Add(Me.vpCam0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFullScreen"
        Me.Text = "ULView"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.vpCam15.ResumeLayout(False)
        Me.mnuFullScreen.ResumeLayout(False)
        CType(Me.AxSkinForm8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam14.ResumeLayout(False)
        CType(Me.AxSkinForm9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam13.ResumeLayout(False)
        CType(Me.AxSkinForm10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam12.ResumeLayout(False)
        CType(Me.AxSkinForm11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam11.ResumeLayout(False)
        CType(Me.AxSkinForm12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam10.ResumeLayout(False)
        CType(Me.AxSkinForm13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam9.ResumeLayout(False)
        CType(Me.AxSkinForm14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam8.ResumeLayout(False)
        CType(Me.AxSkinForm15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam7.ResumeLayout(False)
        CType(Me.AxSkinForm7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam6.ResumeLayout(False)
        CType(Me.AxSkinForm6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam5.ResumeLayout(False)
        CType(Me.AxSkinForm5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam4.ResumeLayout(False)
        CType(Me.AxSkinForm4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam3.ResumeLayout(False)
        CType(Me.AxSkinForm3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam2.ResumeLayout(False)
        CType(Me.AxSkinForm2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam1.ResumeLayout(False)
        CType(Me.AxSkinForm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vpCam0.ResumeLayout(False)
        CType(Me.AxSkinForm0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents vpCam15 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm8 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam14 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm9 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam13 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm10 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam12 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm11 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam11 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm12 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam10 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm13 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam9 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm14 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam8 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm15 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam7 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm7 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam6 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm6 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam5 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm5 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam4 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm4 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam3 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm3 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam2 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm2 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam1 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm1 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents vpCam0 As System.Windows.Forms.Panel
    Friend WithEvents AxSkinForm0 As AxACTIVESKINLib.AxSkinForm
    Friend WithEvents mnuFullScreen As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ReturnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
