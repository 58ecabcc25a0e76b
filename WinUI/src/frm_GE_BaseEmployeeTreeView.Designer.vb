<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_GE_BaseEmployeeTreeView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_GE_BaseEmployeeTreeView))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Admin")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("John Doe", 1, 1)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mary Major", 1, 1)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("HR", New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode3})
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Office", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode5})
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node4")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Biometric", New System.Windows.Forms.TreeNode() {TreeNode9})
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Jane Roe", 1, 1)
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Richard Miles")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Stock", New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode12})
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Production", New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode13})
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Your Company Name", New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode14})
        Me.ImgListTreeview = New System.Windows.Forms.ImageList(Me.components)
        Me.tvLocation = New System.Windows.Forms.TreeView
        Me.TreeViewSplitter = New System.Windows.Forms.Splitter
        Me.btnClick = New System.Windows.Forms.PictureBox
        CType(Me.btnClick, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImgListTreeview
        '
        Me.ImgListTreeview.ImageStream = CType(resources.GetObject("ImgListTreeview.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTreeview.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTreeview.Images.SetKeyName(0, "action_go.gif")
        Me.ImgListTreeview.Images.SetKeyName(1, "icon_user.gif")
        '
        'tvLocation
        '
        Me.tvLocation.BackColor = System.Drawing.SystemColors.Window
        Me.tvLocation.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvLocation.ImageIndex = 0
        Me.tvLocation.ImageList = Me.ImgListTreeview
        Me.tvLocation.Location = New System.Drawing.Point(0, 0)
        Me.tvLocation.Name = "tvLocation"
        TreeNode1.Name = "Node6"
        TreeNode1.Text = "Admin"
        TreeNode2.ImageIndex = 1
        TreeNode2.Name = "Node0"
        TreeNode2.SelectedImageIndex = 1
        TreeNode2.Text = "John Doe"
        TreeNode3.ImageIndex = 1
        TreeNode3.Name = "Node2"
        TreeNode3.SelectedImageIndex = 1
        TreeNode3.Text = "Mary Major"
        TreeNode5.Name = "Node7"
        TreeNode5.Text = "HR"
        TreeNode8.Name = "Node2"
        TreeNode8.Text = "Office"
        TreeNode9.Name = "Node4"
        TreeNode9.Text = "Node4"
        TreeNode10.Name = "Node4"
        TreeNode10.Text = "Biometric"
        TreeNode11.ImageIndex = 1
        TreeNode11.Name = "Node3"
        TreeNode11.SelectedImageIndex = 1
        TreeNode11.Text = "Jane Roe"
        TreeNode12.ImageKey = "icon_user.gif"
        TreeNode12.Name = "Node5"
        TreeNode12.Text = "Richard Miles"
        TreeNode13.Name = "Node5"
        TreeNode13.Text = "Stock"
        TreeNode14.Name = "Node3"
        TreeNode14.Text = "Production"
        TreeNode15.Name = "Node0"
        TreeNode15.Text = "Your Company Name"
        Me.tvLocation.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode15})
        Me.tvLocation.SelectedImageIndex = 0
        Me.tvLocation.Size = New System.Drawing.Size(183, 668)
        Me.tvLocation.TabIndex = 26
        '
        'TreeViewSplitter
        '
        Me.TreeViewSplitter.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TreeViewSplitter.Location = New System.Drawing.Point(183, 0)
        Me.TreeViewSplitter.Name = "TreeViewSplitter"
        Me.TreeViewSplitter.Size = New System.Drawing.Size(8, 668)
        Me.TreeViewSplitter.TabIndex = 27
        Me.TreeViewSplitter.TabStop = False
        '
        'btnClick
        '
        Me.btnClick.Image = CType(resources.GetObject("btnClick.Image"), System.Drawing.Image)
        Me.btnClick.Location = New System.Drawing.Point(183, 273)
        Me.btnClick.Name = "btnClick"
        Me.btnClick.Size = New System.Drawing.Size(8, 58)
        Me.btnClick.TabIndex = 28
        Me.btnClick.TabStop = False
        '
        'frm_GE_BaseEmployeeTreeView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = My.MySettings.Default.FormBackGround
        Me.ClientSize = New System.Drawing.Size(1020, 668)
        Me.Controls.Add(Me.btnClick)
        Me.Controls.Add(Me.TreeViewSplitter)
        Me.Controls.Add(Me.tvLocation)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frm_GE_BaseEmployeeTreeView"
        Me.Text = "PTA"
        CType(Me.btnClick, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImgListTreeview As System.Windows.Forms.ImageList
    Friend WithEvents TreeViewSplitter As System.Windows.Forms.Splitter
    Public WithEvents tvLocation As System.Windows.Forms.TreeView
    Friend WithEvents btnClick As System.Windows.Forms.PictureBox
End Class
