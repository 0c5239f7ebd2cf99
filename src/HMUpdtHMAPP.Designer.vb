<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HMUpdtHMAPP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HMUpdtHMAPP))
        Me.lblLine = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdFind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExt = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.txtMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.appttype = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.appid = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tvacant = New System.Windows.Forms.TextBox()
        Me.tbooked = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tpatients = New System.Windows.Forms.TextBox()
        Me.btnApp = New System.Windows.Forms.Button()
        Me.btnGetDetail = New System.Windows.Forms.Button()
        Me.dayname = New System.Windows.Forms.TextBox()
        Me.appdate = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.drname = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FindGrid = New System.Windows.Forms.DataGridView()
        Me.btnReceipt = New System.Windows.Forms.Button()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.FindGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.Navy
        Me.lblLine.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLine.Location = New System.Drawing.Point(0, 38)
        Me.lblLine.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(1830, 5)
        Me.lblLine.TabIndex = 1
        Me.lblLine.Text = "Label1"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdFind, Me.ToolStripSeparator2, Me.cmdExt})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip.Size = New System.Drawing.Size(1830, 38)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.TabStop = True
        Me.ToolStrip.Text = "ToolStrip"
        '
        'cmdFind
        '
        Me.cmdFind.AutoSize = False
        Me.cmdFind.Image = CType(resources.GetObject("cmdFind.Image"), System.Drawing.Image)
        Me.cmdFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(46, 35)
        Me.cmdFind.Tag = "E01-02"
        Me.cmdFind.Text = "&Search"
        Me.cmdFind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
        '
        'cmdExt
        '
        Me.cmdExt.AutoSize = False
        Me.cmdExt.Image = CType(resources.GetObject("cmdExt.Image"), System.Drawing.Image)
        Me.cmdExt.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdExt.Name = "cmdExt"
        Me.cmdExt.Size = New System.Drawing.Size(40, 33)
        Me.cmdExt.Tag = "F01-03"
        Me.cmdExt.Text = "&Close"
        Me.cmdExt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 788)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 21, 0)
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.Size = New System.Drawing.Size(1830, 30)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'txtMessage
        '
        Me.txtMessage.ForeColor = System.Drawing.Color.Red
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(82, 25)
        Me.txtMessage.Text = "Message"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(127, 34)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(126, 30)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Lavender
        Me.Panel2.Controls.Add(Me.appttype)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.appid)
        Me.Panel2.Controls.Add(Me.btnReceipt)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.tvacant)
        Me.Panel2.Controls.Add(Me.tbooked)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.tpatients)
        Me.Panel2.Controls.Add(Me.btnApp)
        Me.Panel2.Controls.Add(Me.btnGetDetail)
        Me.Panel2.Controls.Add(Me.dayname)
        Me.Panel2.Controls.Add(Me.appdate)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.drname)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 43)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1830, 120)
        Me.Panel2.TabIndex = 453
        '
        'appttype
        '
        Me.appttype.BackColor = System.Drawing.Color.White
        Me.appttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.appttype.FormattingEnabled = True
        Me.appttype.Items.AddRange(New Object() {"CONSULTANCY", "TEST", "SURGERY"})
        Me.appttype.Location = New System.Drawing.Point(18, 66)
        Me.appttype.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.appttype.Name = "appttype"
        Me.appttype.Size = New System.Drawing.Size(254, 28)
        Me.appttype.TabIndex = 642
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Maroon
        Me.Label5.Location = New System.Drawing.Point(98, 37)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 20)
        Me.Label5.TabIndex = 641
        Me.Label5.Text = "Type :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1582, 12)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 20)
        Me.Label3.TabIndex = 640
        Me.Label3.Text = "Appointment Id:"
        '
        'appid
        '
        Me.appid.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.appid.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.appid.BackColor = System.Drawing.Color.WhiteSmoke
        Me.appid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.appid.ForeColor = System.Drawing.Color.Maroon
        Me.appid.Location = New System.Drawing.Point(1576, 37)
        Me.appid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.appid.MaxLength = 50
        Me.appid.Name = "appid"
        Me.appid.ReadOnly = True
        Me.appid.Size = New System.Drawing.Size(160, 30)
        Me.appid.TabIndex = 639
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1478, 45)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 20)
        Me.Label2.TabIndex = 637
        Me.Label2.Text = "Vacant"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1354, 46)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 20)
        Me.Label1.TabIndex = 636
        Me.Label1.Text = "Booked"
        '
        'tvacant
        '
        Me.tvacant.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tvacant.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tvacant.BackColor = System.Drawing.Color.White
        Me.tvacant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvacant.Location = New System.Drawing.Point(1466, 71)
        Me.tvacant.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tvacant.MaxLength = 0
        Me.tvacant.Name = "tvacant"
        Me.tvacant.ReadOnly = True
        Me.tvacant.Size = New System.Drawing.Size(98, 30)
        Me.tvacant.TabIndex = 635
        Me.tvacant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbooked
        '
        Me.tbooked.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tbooked.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tbooked.BackColor = System.Drawing.Color.White
        Me.tbooked.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbooked.Location = New System.Drawing.Point(1341, 71)
        Me.tbooked.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbooked.MaxLength = 0
        Me.tbooked.Name = "tbooked"
        Me.tbooked.ReadOnly = True
        Me.tbooked.Size = New System.Drawing.Size(114, 30)
        Me.tbooked.TabIndex = 634
        Me.tbooked.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1191, 45)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 20)
        Me.Label6.TabIndex = 633
        Me.Label6.Text = "Total Patients :"
        '
        'tpatients
        '
        Me.tpatients.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.tpatients.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.tpatients.BackColor = System.Drawing.Color.White
        Me.tpatients.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpatients.Location = New System.Drawing.Point(1210, 69)
        Me.tpatients.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tpatients.MaxLength = 0
        Me.tpatients.Name = "tpatients"
        Me.tpatients.ReadOnly = True
        Me.tpatients.Size = New System.Drawing.Size(120, 30)
        Me.tpatients.TabIndex = 632
        Me.tpatients.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnApp
        '
        Me.btnApp.Location = New System.Drawing.Point(1014, 71)
        Me.btnApp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnApp.Name = "btnApp"
        Me.btnApp.Size = New System.Drawing.Size(164, 38)
        Me.btnApp.TabIndex = 631
        Me.btnApp.Text = "New Appointment"
        Me.btnApp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnApp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnApp.UseVisualStyleBackColor = True
        '
        'btnGetDetail
        '
        Me.btnGetDetail.Location = New System.Drawing.Point(842, 71)
        Me.btnGetDetail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnGetDetail.Name = "btnGetDetail"
        Me.btnGetDetail.Size = New System.Drawing.Size(164, 38)
        Me.btnGetDetail.TabIndex = 630
        Me.btnGetDetail.Text = "Get Detail"
        Me.btnGetDetail.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGetDetail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnGetDetail.UseVisualStyleBackColor = True
        '
        'dayname
        '
        Me.dayname.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.dayname.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.dayname.BackColor = System.Drawing.Color.White
        Me.dayname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dayname.ForeColor = System.Drawing.Color.Maroon
        Me.dayname.Location = New System.Drawing.Point(670, 72)
        Me.dayname.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dayname.MaxLength = 50
        Me.dayname.Name = "dayname"
        Me.dayname.ReadOnly = True
        Me.dayname.Size = New System.Drawing.Size(160, 30)
        Me.dayname.TabIndex = 629
        '
        'appdate
        '
        Me.appdate.CustomFormat = "dd/MMM/yyyy"
        Me.appdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.appdate.Location = New System.Drawing.Point(498, 74)
        Me.appdate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.appdate.Name = "appdate"
        Me.appdate.Size = New System.Drawing.Size(158, 26)
        Me.appdate.TabIndex = 606
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(306, 78)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(169, 22)
        Me.Label7.TabIndex = 619
        Me.Label7.Text = "Appointment Date"
        '
        'drname
        '
        Me.drname.BackColor = System.Drawing.Color.White
        Me.drname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.drname.FormattingEnabled = True
        Me.drname.Location = New System.Drawing.Point(384, 25)
        Me.drname.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.drname.Name = "drname"
        Me.drname.Size = New System.Drawing.Size(446, 28)
        Me.drname.TabIndex = 605
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(296, 29)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 20)
        Me.Label4.TabIndex = 611
        Me.Label4.Text = "Doctor :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FindGrid
        '
        Me.FindGrid.AllowUserToAddRows = False
        Me.FindGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FindGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FindGrid.Location = New System.Drawing.Point(0, 163)
        Me.FindGrid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FindGrid.Name = "FindGrid"
        Me.FindGrid.Size = New System.Drawing.Size(1830, 625)
        Me.FindGrid.TabIndex = 455
        '
        'btnReceipt
        '
        Me.btnReceipt.Enabled = False
        Me.btnReceipt.Location = New System.Drawing.Point(1575, 72)
        Me.btnReceipt.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnReceipt.Name = "btnReceipt"
        Me.btnReceipt.Size = New System.Drawing.Size(164, 38)
        Me.btnReceipt.TabIndex = 638
        Me.btnReceipt.Text = "Receipt"
        Me.btnReceipt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnReceipt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReceipt.UseVisualStyleBackColor = True
        '
        'HMUpdtHMAPP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1830, 818)
        Me.Controls.Add(Me.FindGrid)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "HMUpdtHMAPP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.FindGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExt As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents txtMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents appdate As DateTimePicker
    Friend WithEvents Label7 As Label
    Friend WithEvents drname As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents FindGrid As DataGridView
    Friend WithEvents cmdFind As ToolStripButton
    Friend WithEvents dayname As TextBox
    Friend WithEvents btnGetDetail As Button
    Friend WithEvents btnApp As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents tvacant As TextBox
    Friend WithEvents tbooked As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents tpatients As TextBox
    Friend WithEvents appid As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents appttype As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents btnReceipt As Button
End Class
