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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.cNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cISO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPOL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPOD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cUN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNET = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPkNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPkType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cLQ = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cFlash = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cRef = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEmergency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cPG = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.cDG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cSubDG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMarpol = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cTechName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEMS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDescript = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UnStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.containersStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.goodsStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PG_List = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.BAPLIEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DagoTabledagoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CXMLMacs3NETToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.CheckBox1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.savedLabel = New System.Windows.Forms.ToolStripLabel()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.Silver
        Me.DGV.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cNum, Me.cISO, Me.cPOL, Me.cPOD, Me.cUN, Me.cNET, Me.cPkNo, Me.cPkType, Me.cLQ, Me.cFlash, Me.cRef, Me.cEmergency, Me.cPG, Me.cDG, Me.cSubDG, Me.cMarpol, Me.cTechName, Me.cEMS, Me.cDescript})
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Location = New System.Drawing.Point(0, 42)
        Me.DGV.MultiSelect = False
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersWidth = 25
        Me.DGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGV.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.DGV.RowTemplate.Height = 25
        Me.DGV.Size = New System.Drawing.Size(1214, 668)
        Me.DGV.TabIndex = 2
        '
        'cNum
        '
        Me.cNum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cNum.HeaderText = "Number"
        Me.cNum.Name = "cNum"
        Me.cNum.Width = 83
        '
        'cISO
        '
        Me.cISO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cISO.HeaderText = "ISO"
        Me.cISO.Name = "cISO"
        Me.cISO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cISO.Width = 36
        '
        'cPOL
        '
        Me.cPOL.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cPOL.HeaderText = "POL"
        Me.cPOL.Name = "cPOL"
        Me.cPOL.Width = 59
        '
        'cPOD
        '
        Me.cPOD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cPOD.HeaderText = "POD"
        Me.cPOD.Name = "cPOD"
        Me.cPOD.Width = 61
        '
        'cUN
        '
        Me.cUN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cUN.HeaderText = "UNNo"
        Me.cUN.Name = "cUN"
        Me.cUN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cUN.Width = 51
        '
        'cNET
        '
        Me.cNET.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cNET.HeaderText = "Net Wt (kg)"
        Me.cNET.Name = "cNET"
        Me.cNET.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cNET.Width = 84
        '
        'cPkNo
        '
        Me.cPkNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cPkNo.HeaderText = "No. of Pack."
        Me.cPkNo.Name = "cPkNo"
        Me.cPkNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cPkNo.Width = 90
        '
        'cPkType
        '
        Me.cPkType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cPkType.HeaderText = "PK Type"
        Me.cPkType.Name = "cPkType"
        Me.cPkType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cPkType.Width = 65
        '
        'cLQ
        '
        Me.cLQ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.cLQ.HeaderText = "LQ"
        Me.cLQ.Name = "cLQ"
        Me.cLQ.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cLQ.Width = 31
        '
        'cFlash
        '
        Me.cFlash.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cFlash.HeaderText = "Flash (°C)"
        Me.cFlash.Name = "cFlash"
        Me.cFlash.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cFlash.Width = 77
        '
        'cRef
        '
        Me.cRef.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cRef.HeaderText = "Ref. Num"
        Me.cRef.Name = "cRef"
        Me.cRef.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cRef.Width = 73
        '
        'cEmergency
        '
        Me.cEmergency.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cEmergency.HeaderText = "Em. Phone"
        Me.cEmergency.Name = "cEmergency"
        Me.cEmergency.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cEmergency.Width = 83
        '
        'cPG
        '
        Me.cPG.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.cPG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cPG.HeaderText = "PG"
        Me.cPG.Name = "cPG"
        Me.cPG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cPG.Width = 32
        '
        'cDG
        '
        Me.cDG.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.cDG.HeaderText = "Class"
        Me.cDG.Name = "cDG"
        Me.cDG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cDG.Width = 48
        '
        'cSubDG
        '
        Me.cSubDG.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.cSubDG.HeaderText = "SubLabel"
        Me.cSubDG.Name = "cSubDG"
        Me.cSubDG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cSubDG.Width = 74
        '
        'cMarpol
        '
        Me.cMarpol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.cMarpol.HeaderText = "MP"
        Me.cMarpol.Name = "cMarpol"
        Me.cMarpol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cMarpol.Width = 53
        '
        'cTechName
        '
        Me.cTechName.HeaderText = "Tech.Name"
        Me.cTechName.Name = "cTechName"
        Me.cTechName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cTechName.Width = 86
        '
        'cEMS
        '
        Me.cEMS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.cEMS.HeaderText = "EmS"
        Me.cEMS.Name = "cEMS"
        Me.cEMS.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cEMS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cEMS.Width = 43
        '
        'cDescript
        '
        Me.cDescript.HeaderText = "Description"
        Me.cDescript.MaxInputLength = 1000000000
        Me.cDescript.Name = "cDescript"
        Me.cDescript.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cDescript.Width = 111
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.UnStatus, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.containersStatus, Me.ToolStripStatusLabel6, Me.ToolStripStatusLabel7, Me.goodsStatus, Me.ToolStripStatusLabel5})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 710)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1214, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(126, 17)
        Me.ToolStripStatusLabel1.Text = "Loaded IMDG data for "
        '
        'UnStatus
        '
        Me.UnStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.UnStatus.ForeColor = System.Drawing.Color.White
        Me.UnStatus.Name = "UnStatus"
        Me.UnStatus.Size = New System.Drawing.Size(14, 17)
        Me.UnStatus.Text = "0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(79, 17)
        Me.ToolStripStatusLabel2.Text = " UN Numbers"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.Color.Gray
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel3.Text = "|"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(67, 17)
        Me.ToolStripStatusLabel4.Text = "Containers:"
        '
        'containersStatus
        '
        Me.containersStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.containersStatus.ForeColor = System.Drawing.Color.White
        Me.containersStatus.Name = "containersStatus"
        Me.containersStatus.Size = New System.Drawing.Size(14, 17)
        Me.containersStatus.Text = "0"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.ForeColor = System.Drawing.Color.Gray
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel6.Text = "|"
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(44, 17)
        Me.ToolStripStatusLabel7.Text = "Goods:"
        '
        'goodsStatus
        '
        Me.goodsStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.goodsStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.goodsStatus.Name = "goodsStatus"
        Me.goodsStatus.Size = New System.Drawing.Size(14, 17)
        Me.goodsStatus.Text = "0"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(821, 17)
        Me.ToolStripStatusLabel5.Spring = True
        Me.ToolStripStatusLabel5.Text = "Made by Alex Miller"
        Me.ToolStripStatusLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'PG_List
        '
        Me.PG_List.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PG_List.Name = "PG_List"
        Me.PG_List.ShowImageMargin = False
        Me.PG_List.Size = New System.Drawing.Size(36, 4)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.AutoToolTip = False
        Me.ToolStripButton3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ToolStripButton3.ForeColor = System.Drawing.Color.White
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(59, 39)
        Me.ToolStripButton3.Text = "NEW"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.AutoToolTip = False
        Me.ToolStripButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BAPLIEToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ToolStripButton5.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ToolStripButton5.ForeColor = System.Drawing.Color.White
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(74, 39)
        Me.ToolStripButton5.Text = "OPEN"
        '
        'BAPLIEToolStripMenuItem
        '
        Me.BAPLIEToolStripMenuItem.Name = "BAPLIEToolStripMenuItem"
        Me.BAPLIEToolStripMenuItem.Size = New System.Drawing.Size(197, 24)
        Me.BAPLIEToolStripMenuItem.Text = "BAPLIE"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(197, 24)
        Me.ToolStripMenuItem1.Text = "Dago table (*.dago)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(197, 24)
        Me.ToolStripMenuItem2.Text = "CXML (Macs3.NET)"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.AutoToolTip = False
        Me.ToolStripButton4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton4.ForeColor = System.Drawing.Color.White
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(62, 39)
        Me.ToolStripButton4.Text = "SAVE"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.AutoToolTip = False
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DagoTabledagoToolStripMenuItem, Me.CXMLMacs3NETToolStripMenuItem})
        Me.ToolStripDropDownButton1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ToolStripDropDownButton1.ForeColor = System.Drawing.Color.White
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(98, 39)
        Me.ToolStripDropDownButton1.Text = "SAVE AS..."
        '
        'DagoTabledagoToolStripMenuItem
        '
        Me.DagoTabledagoToolStripMenuItem.Name = "DagoTabledagoToolStripMenuItem"
        Me.DagoTabledagoToolStripMenuItem.Size = New System.Drawing.Size(197, 24)
        Me.DagoTabledagoToolStripMenuItem.Text = "Dago table (*.dago)"
        '
        'CXMLMacs3NETToolStripMenuItem
        '
        Me.CXMLMacs3NETToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CXMLMacs3NETToolStripMenuItem.Image = CType(resources.GetObject("CXMLMacs3NETToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CXMLMacs3NETToolStripMenuItem.Name = "CXMLMacs3NETToolStripMenuItem"
        Me.CXMLMacs3NETToolStripMenuItem.Size = New System.Drawing.Size(197, 24)
        Me.CXMLMacs3NETToolStripMenuItem.Text = "CXML (Macs3.NET)"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoToolTip = False
        Me.ToolStripButton1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.Yellow
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(100, 1, 0, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(100, 39)
        Me.ToolStripButton1.Text = "ADD DaGo"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.AutoToolTip = False
        Me.ToolStripButton2.Enabled = False
        Me.ToolStripButton2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(136, 39)
        Me.ToolStripButton2.Text = "DELETE Selected"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton6.AutoToolTip = False
        Me.ToolStripButton6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Margin = New System.Windows.Forms.Padding(10, 1, 10, 2)
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(68, 39)
        Me.ToolStripButton6.Text = "ABOUT"
        '
        'CheckBox1
        '
        Me.CheckBox1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CheckBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CheckBox1.Image = CType(resources.GetObject("CheckBox1.Image"), System.Drawing.Image)
        Me.CheckBox1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(117, 39)
        Me.CheckBox1.Text = "Cell Edit on Click"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton5, Me.ToolStripButton4, Me.ToolStripDropDownButton1, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton6, Me.CheckBox1, Me.savedLabel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(1214, 42)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'savedLabel
        '
        Me.savedLabel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.savedLabel.BackColor = System.Drawing.Color.Yellow
        Me.savedLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.savedLabel.ForeColor = System.Drawing.Color.Black
        Me.savedLabel.Margin = New System.Windows.Forms.Padding(0, 1, 50, 2)
        Me.savedLabel.Name = "savedLabel"
        Me.savedLabel.Padding = New System.Windows.Forms.Padding(20, 0, 20, 0)
        Me.savedLabel.Size = New System.Drawing.Size(92, 39)
        Me.savedLabel.Text = "SAVED"
        Me.savedLabel.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1214, 732)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(914, 654)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents UnStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PG_List As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents containersStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents goodsStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cISO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPOL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPOD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNET As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPkNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPkType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cLQ As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cFlash As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cRef As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEmergency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPG As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents cDG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cSubDG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMarpol As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cTechName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEMS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDescript As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BAPLIEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DagoTabledagoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CXMLMacs3NETToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents savedLabel As System.Windows.Forms.ToolStripLabel

End Class
