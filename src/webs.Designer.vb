<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class webs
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(webs))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txSMTP = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txEmail = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tspMain = New System.Windows.Forms.ToolStrip()
        Me.tsAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsRefresh = New System.Windows.Forms.ToolStripButton()
        Me.lvWebs = New System.Windows.Forms.ListView()
        Me.col1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnBack = New System.Windows.Forms.Panel()
        Me.pnEdit = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txSearch = New System.Windows.Forms.TextBox()
        Me.txSite = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tspMain.SuspendLayout()
        Me.pnBack.SuspendLayout()
        Me.pnEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.tspMain)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(792, 45)
        Me.Panel2.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txSMTP)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txEmail)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(162, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(630, 45)
        Me.Panel1.TabIndex = 5
        '
        'txSMTP
        '
        Me.txSMTP.Location = New System.Drawing.Point(81, 20)
        Me.txSMTP.Name = "txSMTP"
        Me.txSMTP.Size = New System.Drawing.Size(359, 21)
        Me.txSMTP.TabIndex = 100
        Me.txSMTP.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 18)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "SMPT Server"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txEmail
        '
        Me.txEmail.Location = New System.Drawing.Point(81, 0)
        Me.txEmail.Name = "txEmail"
        Me.txEmail.Size = New System.Drawing.Size(359, 21)
        Me.txEmail.TabIndex = 110
        Me.txEmail.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 18)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Email"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tspMain
        '
        Me.tspMain.AutoSize = False
        Me.tspMain.Dock = System.Windows.Forms.DockStyle.Left
        Me.tspMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsAdd, Me.tsDel, Me.ToolStripSeparator2, Me.tsRefresh})
        Me.tspMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tspMain.Location = New System.Drawing.Point(0, 0)
        Me.tspMain.Name = "tspMain"
        Me.tspMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tspMain.Size = New System.Drawing.Size(162, 45)
        Me.tspMain.TabIndex = 1
        Me.tspMain.Text = "ToolStrip1"
        '
        'tsAdd
        '
        Me.tsAdd.AutoSize = False
        Me.tsAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsAdd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsAdd.Image = CType(resources.GetObject("tsAdd.Image"), System.Drawing.Image)
        Me.tsAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsAdd.ImageTransparentColor = System.Drawing.Color.White
        Me.tsAdd.Name = "tsAdd"
        Me.tsAdd.Size = New System.Drawing.Size(50, 40)
        Me.tsAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsDel
        '
        Me.tsDel.AutoSize = False
        Me.tsDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsDel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsDel.Image = CType(resources.GetObject("tsDel.Image"), System.Drawing.Image)
        Me.tsDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsDel.ImageTransparentColor = System.Drawing.Color.White
        Me.tsDel.Name = "tsDel"
        Me.tsDel.Size = New System.Drawing.Size(50, 40)
        Me.tsDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 45)
        '
        'tsRefresh
        '
        Me.tsRefresh.AutoSize = False
        Me.tsRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRefresh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tsRefresh.Image = CType(resources.GetObject("tsRefresh.Image"), System.Drawing.Image)
        Me.tsRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsRefresh.ImageTransparentColor = System.Drawing.Color.White
        Me.tsRefresh.Name = "tsRefresh"
        Me.tsRefresh.Size = New System.Drawing.Size(50, 40)
        Me.tsRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lvWebs
        '
        Me.lvWebs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col1, Me.col2, Me.col3})
        Me.lvWebs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvWebs.FullRowSelect = True
        Me.lvWebs.GridLines = True
        Me.lvWebs.HideSelection = False
        Me.lvWebs.Location = New System.Drawing.Point(0, 45)
        Me.lvWebs.MultiSelect = False
        Me.lvWebs.Name = "lvWebs"
        Me.lvWebs.Size = New System.Drawing.Size(792, 521)
        Me.lvWebs.SmallImageList = Me.ImageList1
        Me.lvWebs.TabIndex = 120
        Me.lvWebs.TabStop = False
        Me.lvWebs.UseCompatibleStateImageBehavior = False
        Me.lvWebs.View = System.Windows.Forms.View.Details
        '
        'col1
        '
        Me.col1.Text = ""
        Me.col1.Width = 20
        '
        'col2
        '
        Me.col2.Text = "Website"
        Me.col2.Width = 375
        '
        'col3
        '
        Me.col3.Text = "Text to match (Version, Date, MD5)"
        Me.col3.Width = 375
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Magenta
        Me.ImageList1.Images.SetKeyName(0, "16x16 earth.bmp")
        Me.ImageList1.Images.SetKeyName(1, "16x16 alert.bmp")
        Me.ImageList1.Images.SetKeyName(2, "16x16 downloading.bmp")
        '
        'pnBack
        '
        Me.pnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.pnBack.Controls.Add(Me.pnEdit)
        Me.pnBack.Location = New System.Drawing.Point(21, 67)
        Me.pnBack.Margin = New System.Windows.Forms.Padding(0)
        Me.pnBack.Name = "pnBack"
        Me.pnBack.Padding = New System.Windows.Forms.Padding(1)
        Me.pnBack.Size = New System.Drawing.Size(752, 19)
        Me.pnBack.TabIndex = 7
        '
        'pnEdit
        '
        Me.pnEdit.BackColor = System.Drawing.Color.White
        Me.pnEdit.Controls.Add(Me.Label5)
        Me.pnEdit.Controls.Add(Me.Label4)
        Me.pnEdit.Controls.Add(Me.Label3)
        Me.pnEdit.Controls.Add(Me.txSearch)
        Me.pnEdit.Controls.Add(Me.txSite)
        Me.pnEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnEdit.Location = New System.Drawing.Point(1, 1)
        Me.pnEdit.Name = "pnEdit"
        Me.pnEdit.Size = New System.Drawing.Size(750, 17)
        Me.pnEdit.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(375, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1, 17)
        Me.Label5.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(377, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(2, 17)
        Me.Label4.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1, 17)
        Me.Label3.TabIndex = 2
        '
        'txSearch
        '
        Me.txSearch.Location = New System.Drawing.Point(378, -1)
        Me.txSearch.Name = "txSearch"
        Me.txSearch.Size = New System.Drawing.Size(375, 21)
        Me.txSearch.TabIndex = 1
        '
        'txSite
        '
        Me.txSite.Location = New System.Drawing.Point(3, -1)
        Me.txSite.Name = "txSite"
        Me.txSite.Size = New System.Drawing.Size(375, 21)
        Me.txSite.TabIndex = 0
        '
        'webs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.pnBack)
        Me.Controls.Add(Me.lvWebs)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "webs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SiteChange2Email"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tspMain.ResumeLayout(False)
        Me.tspMain.PerformLayout()
        Me.pnBack.ResumeLayout(False)
        Me.pnEdit.ResumeLayout(False)
        Me.pnEdit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txSMTP As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tspMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tsAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvWebs As System.Windows.Forms.ListView
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents pnBack As System.Windows.Forms.Panel
    Friend WithEvents pnEdit As System.Windows.Forms.Panel
    Friend WithEvents txSearch As System.Windows.Forms.TextBox
    Friend WithEvents txSite As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
