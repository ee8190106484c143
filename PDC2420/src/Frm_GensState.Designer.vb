<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_GensState
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<Global.System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_GensState))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label9_1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11_1 = New System.Windows.Forms.Label
        Me.Label10_1 = New System.Windows.Forms.Label
        Me.Label8_1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LblV_15 = New System.Windows.Forms.Label
        Me.LblV_14 = New System.Windows.Forms.Label
        Me.LblV_13 = New System.Windows.Forms.Label
        Me.LblV_11 = New System.Windows.Forms.Label
        Me.LblC_12 = New System.Windows.Forms.Label
        Me.LblC_15 = New System.Windows.Forms.Label
        Me.LblC_14 = New System.Windows.Forms.Label
        Me.LblC_13 = New System.Windows.Forms.Label
        Me.LblC_11 = New System.Windows.Forms.Label
        Me.LblV_12 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Name = "Panel1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label9_1)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label11_1)
        Me.GroupBox4.Controls.Add(Me.Label10_1)
        Me.GroupBox4.Controls.Add(Me.Label8_1)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Sienna
        Me.Label9.Name = "Label9"
        '
        'Label9_1
        '
        resources.ApplyResources(Me.Label9_1, "Label9_1")
        Me.Label9_1.ForeColor = System.Drawing.Color.Black
        Me.Label9_1.Name = "Label9_1"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Sienna
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Sienna
        Me.Label10.Name = "Label10"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Sienna
        Me.Label8.Name = "Label8"
        '
        'Label11_1
        '
        resources.ApplyResources(Me.Label11_1, "Label11_1")
        Me.Label11_1.ForeColor = System.Drawing.Color.Black
        Me.Label11_1.Name = "Label11_1"
        '
        'Label10_1
        '
        resources.ApplyResources(Me.Label10_1, "Label10_1")
        Me.Label10_1.ForeColor = System.Drawing.Color.Black
        Me.Label10_1.Name = "Label10_1"
        '
        'Label8_1
        '
        resources.ApplyResources(Me.Label8_1, "Label8_1")
        Me.Label8_1.ForeColor = System.Drawing.Color.Black
        Me.Label8_1.Name = "Label8_1"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.LblV_15)
        Me.GroupBox1.Controls.Add(Me.LblV_14)
        Me.GroupBox1.Controls.Add(Me.LblV_13)
        Me.GroupBox1.Controls.Add(Me.LblV_11)
        Me.GroupBox1.Controls.Add(Me.LblC_12)
        Me.GroupBox1.Controls.Add(Me.LblC_15)
        Me.GroupBox1.Controls.Add(Me.LblC_14)
        Me.GroupBox1.Controls.Add(Me.LblC_13)
        Me.GroupBox1.Controls.Add(Me.LblC_11)
        Me.GroupBox1.Controls.Add(Me.LblV_12)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.FlowLayoutPanel1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label4)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
        '
        'LblV_15
        '
        resources.ApplyResources(Me.LblV_15, "LblV_15")
        Me.LblV_15.ForeColor = System.Drawing.Color.Sienna
        Me.LblV_15.Name = "LblV_15"
        '
        'LblV_14
        '
        resources.ApplyResources(Me.LblV_14, "LblV_14")
        Me.LblV_14.ForeColor = System.Drawing.Color.Sienna
        Me.LblV_14.Name = "LblV_14"
        '
        'LblV_13
        '
        resources.ApplyResources(Me.LblV_13, "LblV_13")
        Me.LblV_13.ForeColor = System.Drawing.Color.Sienna
        Me.LblV_13.Name = "LblV_13"
        '
        'LblV_11
        '
        resources.ApplyResources(Me.LblV_11, "LblV_11")
        Me.LblV_11.ForeColor = System.Drawing.Color.Sienna
        Me.LblV_11.Name = "LblV_11"
        '
        'LblC_12
        '
        resources.ApplyResources(Me.LblC_12, "LblC_12")
        Me.LblC_12.ForeColor = System.Drawing.Color.Black
        Me.LblC_12.Name = "LblC_12"
        '
        'LblC_15
        '
        resources.ApplyResources(Me.LblC_15, "LblC_15")
        Me.LblC_15.ForeColor = System.Drawing.Color.Black
        Me.LblC_15.Name = "LblC_15"
        '
        'LblC_14
        '
        resources.ApplyResources(Me.LblC_14, "LblC_14")
        Me.LblC_14.ForeColor = System.Drawing.Color.Black
        Me.LblC_14.Name = "LblC_14"
        '
        'LblC_13
        '
        resources.ApplyResources(Me.LblC_13, "LblC_13")
        Me.LblC_13.ForeColor = System.Drawing.Color.Black
        Me.LblC_13.Name = "LblC_13"
        '
        'LblC_11
        '
        resources.ApplyResources(Me.LblC_11, "LblC_11")
        Me.LblC_11.ForeColor = System.Drawing.Color.Black
        Me.LblC_11.Name = "LblC_11"
        '
        'LblV_12
        '
        resources.ApplyResources(Me.LblV_12, "LblV_12")
        Me.LblV_12.ForeColor = System.Drawing.Color.Sienna
        Me.LblV_12.Name = "LblV_12"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Frm_GensState
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Frm_GensState"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents LblV_13 As System.Windows.Forms.Label
	Friend WithEvents LblV_11 As System.Windows.Forms.Label
	Friend WithEvents LblC_12 As System.Windows.Forms.Label
	Friend WithEvents LblC_13 As System.Windows.Forms.Label
	Friend WithEvents LblC_11 As System.Windows.Forms.Label
	Friend WithEvents LblV_12 As System.Windows.Forms.Label
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblV_14 As System.Windows.Forms.Label
    Friend WithEvents LblC_14 As System.Windows.Forms.Label
    Friend WithEvents LblV_15 As System.Windows.Forms.Label
    Friend WithEvents LblC_15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label9_1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11_1 As System.Windows.Forms.Label
    Friend WithEvents Label10_1 As System.Windows.Forms.Label
    Friend WithEvents Label8_1 As System.Windows.Forms.Label
#End Region
End Class
