Namespace ZenbeNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAddCamera
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents btnAddCamera As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents pagSearch As System.Windows.Forms.TabPage
	Friend WithEvents btnSearch As System.Windows.Forms.Button
	Friend WithEvents lvSearchCamera As System.Windows.Forms.ListView
    Friend WithEvents tabAddCamera As System.Windows.Forms.TabControl
    Friend WithEvents pagInput As System.Windows.Forms.TabPage
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtPort As System.Windows.Forms.TextBox
	Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnAddCamera = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pagSearch = New System.Windows.Forms.TabPage
        Me.btnSearch = New System.Windows.Forms.Button
        Me.lvSearchCamera = New System.Windows.Forms.ListView
        Me.tabAddCamera = New System.Windows.Forms.TabControl
        Me.pagInput = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.txtIPAddress = New System.Windows.Forms.TextBox
        Me.pagSearch.SuspendLayout()
        Me.tabAddCamera.SuspendLayout()
        Me.pagInput.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAddCamera
        '
        Me.btnAddCamera.Location = New System.Drawing.Point(221, 287)
        Me.btnAddCamera.Name = "btnAddCamera"
        Me.btnAddCamera.Size = New System.Drawing.Size(128, 23)
        Me.btnAddCamera.TabIndex = 8
        Me.btnAddCamera.Text = "Add Camera"
        Me.btnAddCamera.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(355, 287)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(128, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pagSearch
        '
        Me.pagSearch.Controls.Add(Me.btnSearch)
        Me.pagSearch.Controls.Add(Me.lvSearchCamera)
        Me.pagSearch.Location = New System.Drawing.Point(4, 21)
        Me.pagSearch.Name = "pagSearch"
        Me.pagSearch.Padding = New System.Windows.Forms.Padding(3)
        Me.pagSearch.Size = New System.Drawing.Size(467, 235)
        Me.pagSearch.TabIndex = 0
        Me.pagSearch.Text = "Search"
        Me.pagSearch.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(342, 206)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(116, 23)
        Me.btnSearch.TabIndex = 3
        Me.btnSearch.Text = "Search camera"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lvSearchCamera
        '
        Me.lvSearchCamera.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvSearchCamera.FullRowSelect = True
        Me.lvSearchCamera.GridLines = True
        Me.lvSearchCamera.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvSearchCamera.HideSelection = False
        Me.lvSearchCamera.Location = New System.Drawing.Point(6, 6)
        Me.lvSearchCamera.MultiSelect = False
        Me.lvSearchCamera.Name = "lvSearchCamera"
        Me.lvSearchCamera.Size = New System.Drawing.Size(452, 194)
        Me.lvSearchCamera.TabIndex = 2
        Me.lvSearchCamera.UseCompatibleStateImageBehavior = False
        Me.lvSearchCamera.View = System.Windows.Forms.View.Details
        '
        'tabAddCamera
        '
        Me.tabAddCamera.Controls.Add(Me.pagSearch)
        Me.tabAddCamera.Controls.Add(Me.pagInput)
        Me.tabAddCamera.Location = New System.Drawing.Point(12, 10)
        Me.tabAddCamera.Name = "tabAddCamera"
        Me.tabAddCamera.SelectedIndex = 0
        Me.tabAddCamera.Size = New System.Drawing.Size(475, 260)
        Me.tabAddCamera.TabIndex = 1
        '
        'pagInput
        '
        Me.pagInput.Controls.Add(Me.Label2)
        Me.pagInput.Controls.Add(Me.Label1)
        Me.pagInput.Controls.Add(Me.txtPort)
        Me.pagInput.Controls.Add(Me.txtIPAddress)
        Me.pagInput.Location = New System.Drawing.Point(4, 21)
        Me.pagInput.Name = "pagInput"
        Me.pagInput.Padding = New System.Windows.Forms.Padding(3)
        Me.pagInput.Size = New System.Drawing.Size(467, 235)
        Me.pagInput.TabIndex = 1
        Me.pagInput.Text = "Input"
        Me.pagInput.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(33, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Port"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(33, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "IP Address"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(35, 137)
        Me.txtPort.MaxLength = 5
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(62, 22)
        Me.txtPort.TabIndex = 7
        Me.txtPort.Text = "80"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Location = New System.Drawing.Point(35, 70)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(395, 22)
        Me.txtIPAddress.TabIndex = 5
        '
        'frmAddCamera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 323)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.tabAddCamera)
        Me.Controls.Add(Me.btnAddCamera)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddCamera"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add new camera"
        Me.pagSearch.ResumeLayout(False)
        Me.tabAddCamera.ResumeLayout(False)
        Me.pagInput.ResumeLayout(False)
        Me.pagInput.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
End Namespace
