<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReviewResultGraph
    Inherits Crownwood.DotNetMagic.Forms.DotNetMagicForm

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
        Me.components = New System.ComponentModel.Container
        Dim ChartArea1 As Dundas.Charting.WinControl.ChartArea = New Dundas.Charting.WinControl.ChartArea
        Dim Legend1 As Dundas.Charting.WinControl.Legend = New Dundas.Charting.WinControl.Legend
        Dim Series1 As Dundas.Charting.WinControl.Series = New Dundas.Charting.WinControl.Series
        Dim Series2 As Dundas.Charting.WinControl.Series = New Dundas.Charting.WinControl.Series
        Dim Series3 As Dundas.Charting.WinControl.Series = New Dundas.Charting.WinControl.Series
        Dim Title1 As Dundas.Charting.WinControl.Title = New Dundas.Charting.WinControl.Title
        Dim ChartArea3 As Dundas.Charting.WinControl.ChartArea = New Dundas.Charting.WinControl.ChartArea
        Dim Legend3 As Dundas.Charting.WinControl.Legend = New Dundas.Charting.WinControl.Legend
        Dim Series4 As Dundas.Charting.WinControl.Series = New Dundas.Charting.WinControl.Series
        Dim Title2 As Dundas.Charting.WinControl.Title = New Dundas.Charting.WinControl.Title
        Dim ChartArea2 As Dundas.Charting.WinControl.ChartArea = New Dundas.Charting.WinControl.ChartArea
        Dim Legend2 As Dundas.Charting.WinControl.Legend = New Dundas.Charting.WinControl.Legend
        Dim Series5 As Dundas.Charting.WinControl.Series = New Dundas.Charting.WinControl.Series
        Dim Title3 As Dundas.Charting.WinControl.Title = New Dundas.Charting.WinControl.Title
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReviewResultGraph))
        Me.cboReviewer = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.dgvCompetency = New System.Windows.Forms.DataGridView
        Me.dgvFactors = New System.Windows.Forms.DataGridView
        Me.dgSummary = New System.Windows.Forms.DataGridView
        Me.TabControl1 = New Crownwood.DotNetMagic.Controls.TabControl
        Me.TabPage1 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.ChartSum = New Dundas.Charting.WinControl.Chart
        Me.TabPage2 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.Chart1 = New Dundas.Charting.WinControl.Chart
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.cboReviewer1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabPage3 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.Chart2 = New Dundas.Charting.WinControl.Chart
        Me.cboCompetency = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboReviewer2 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage4 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.TabPage5 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.wbv = New SpreadsheetGear.Windows.Forms.WorkbookView
        Me.TabPage6 = New Crownwood.DotNetMagic.Controls.TabPage
        Me.dgvSum = New System.Windows.Forms.DataGridView
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblJobTitle = New System.Windows.Forms.Label
        Me.lblDept = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.PrintResult = New System.Windows.Forms.ToolStripButton
        Me.ExportResult = New System.Windows.Forms.ToolStripButton
        Me.PrintGraph = New System.Windows.Forms.ToolStripButton
        Me.ExportGraph = New System.Windows.Forms.ToolStripButton
        CType(Me.dgvCompetency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFactors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ChartSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.dgvSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboReviewer
        '
        Me.cboReviewer.FormattingEnabled = True
        Me.cboReviewer.Location = New System.Drawing.Point(60, 3)
        Me.cboReviewer.Name = "cboReviewer"
        Me.cboReviewer.Size = New System.Drawing.Size(168, 21)
        Me.cboReviewer.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Reviewer"
        '
        'dgvCompetency
        '
        Me.dgvCompetency.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCompetency.Location = New System.Drawing.Point(5, 22)
        Me.dgvCompetency.Name = "dgvCompetency"
        Me.dgvCompetency.Size = New System.Drawing.Size(329, 223)
        Me.dgvCompetency.TabIndex = 2
        '
        'dgvFactors
        '
        Me.dgvFactors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFactors.Location = New System.Drawing.Point(372, 22)
        Me.dgvFactors.Name = "dgvFactors"
        Me.dgvFactors.Size = New System.Drawing.Size(329, 223)
        Me.dgvFactors.TabIndex = 3
        '
        'dgSummary
        '
        Me.dgSummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSummary.Location = New System.Drawing.Point(372, 249)
        Me.dgSummary.Name = "dgSummary"
        Me.dgSummary.Size = New System.Drawing.Size(329, 123)
        Me.dgSummary.TabIndex = 4
        '
        'TabControl1
        '
        Me.TabControl1.BackColor = System.Drawing.Color.White
        Me.TabControl1.Location = New System.Drawing.Point(13, 70)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.OfficeDockSides = False
        Me.TabControl1.PositionTop = True
        Me.TabControl1.SelectedIndex = 1
        Me.TabControl1.ShowDropSelect = False
        Me.TabControl1.Size = New System.Drawing.Size(738, 412)
        Me.TabControl1.TabIndex = 5
        Me.TabControl1.TabPages.AddRange(New Crownwood.DotNetMagic.Controls.TabPage() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage5, Me.TabPage6})
        Me.TabControl1.TextTips = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ChartSum)
        Me.TabPage1.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Location = New System.Drawing.Point(1, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage1.Selected = False
        Me.TabPage1.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage1.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage1.Size = New System.Drawing.Size(736, 387)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Title = "Summary"
        Me.TabPage1.ToolTip = "Page"
        '
        'ChartSum
        '
        Me.ChartSum.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ChartSum.BorderLineColor = System.Drawing.Color.LightSlateGray
        Me.ChartSum.BorderSkin.FrameBackColor = System.Drawing.Color.SteelBlue
        Me.ChartSum.BorderSkin.FrameBackGradientEndColor = System.Drawing.Color.LightBlue
        Me.ChartSum.BorderSkin.PageColor = System.Drawing.SystemColors.Control
        Me.ChartSum.BorderSkin.SkinStyle = Dundas.Charting.WinControl.BorderSkinStyle.Emboss
        ChartArea1.Area3DStyle.Light = Dundas.Charting.WinControl.LightStyle.Realistic
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightSteelBlue
        ChartArea1.AxisX.MajorGrid.LineStyle = Dundas.Charting.WinControl.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightSteelBlue
        ChartArea1.AxisY.MajorGrid.LineStyle = Dundas.Charting.WinControl.ChartDashStyle.Dash
        ChartArea1.BackColor = System.Drawing.Color.Lavender
        ChartArea1.BorderColor = System.Drawing.Color.Empty
        ChartArea1.Name = "Default"
        ChartArea1.ShadowOffset = 2
        Me.ChartSum.ChartAreas.Add(ChartArea1)
        Legend1.BackColor = System.Drawing.Color.Lavender
        Legend1.BorderColor = System.Drawing.Color.Gray
        Legend1.Docking = Dundas.Charting.WinControl.LegendDocking.Bottom
        Legend1.Name = "Default"
        Legend1.ShadowOffset = 2
        Me.ChartSum.Legends.Add(Legend1)
        Me.ChartSum.Location = New System.Drawing.Point(46, 16)
        Me.ChartSum.Name = "ChartSum"
        Me.ChartSum.Palette = Dundas.Charting.WinControl.ChartColorPalette.Pastel
        Series1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Series1.Name = "Series1"
        Series1.ShadowOffset = 2
        Series2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Series2.Name = "Series2"
        Series2.ShadowOffset = 2
        Series3.Name = "Series3"
        Me.ChartSum.Series.Add(Series1)
        Me.ChartSum.Series.Add(Series2)
        Me.ChartSum.Series.Add(Series3)
        Me.ChartSum.Size = New System.Drawing.Size(629, 368)
        Me.ChartSum.TabIndex = 0
        Me.ChartSum.Text = "Chart1"
        Title1.Name = "Title1"
        Title1.Text = "Summary"
        Me.ChartSum.Titles.Add(Title1)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Chart1)
        Me.TabPage2.Controls.Add(Me.DataGridView1)
        Me.TabPage2.Controls.Add(Me.cboReviewer1)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Location = New System.Drawing.Point(1, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage2.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage2.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage2.Size = New System.Drawing.Size(736, 387)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Title = "Competency"
        Me.TabPage2.ToolTip = "Page"
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Chart1.BorderLineColor = System.Drawing.Color.LightSlateGray
        Me.Chart1.BorderSkin.FrameBackColor = System.Drawing.Color.SteelBlue
        Me.Chart1.BorderSkin.FrameBackGradientEndColor = System.Drawing.Color.LightBlue
        Me.Chart1.BorderSkin.PageColor = System.Drawing.SystemColors.Control
        Me.Chart1.BorderSkin.SkinStyle = Dundas.Charting.WinControl.BorderSkinStyle.Emboss
        ChartArea3.Area3DStyle.Light = Dundas.Charting.WinControl.LightStyle.Realistic
        ChartArea3.AxisX.LabelsAutoFitStyle = CType(((((((Dundas.Charting.WinControl.LabelsAutoFitStyle.IncreaseFont Or Dundas.Charting.WinControl.LabelsAutoFitStyle.DecreaseFont) _
                        Or Dundas.Charting.WinControl.LabelsAutoFitStyle.OffsetLabels) _
                        Or Dundas.Charting.WinControl.LabelsAutoFitStyle.LabelsAngleStep30) _
                        Or Dundas.Charting.WinControl.LabelsAutoFitStyle.LabelsAngleStep45) _
                        Or Dundas.Charting.WinControl.LabelsAutoFitStyle.LabelsAngleStep90) _
                        Or Dundas.Charting.WinControl.LabelsAutoFitStyle.WordWrap), Dundas.Charting.WinControl.LabelsAutoFitStyle)
        ChartArea3.AxisX.LabelStyle.FontAngle = 60
        ChartArea3.AxisX.LabelStyle.IntervalOffset = 0
        ChartArea3.AxisX.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisX.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisX.MajorGrid.Enabled = False
        ChartArea3.AxisX.MajorGrid.Interval = 0
        ChartArea3.AxisX.MajorGrid.IntervalOffset = 0
        ChartArea3.AxisX.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisX.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightSteelBlue
        ChartArea3.AxisX.MajorGrid.LineStyle = Dundas.Charting.WinControl.ChartDashStyle.Dash
        ChartArea3.AxisX.MajorTickMark.Interval = 0
        ChartArea3.AxisX.MajorTickMark.IntervalOffset = 0
        ChartArea3.AxisX.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisX.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisX.MarksNextToAxis = False
        ChartArea3.AxisX.ScrollBar.ButtonColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisX.ScrollBar.Size = 20
        ChartArea3.AxisX.View.SizeType = Dundas.Charting.WinControl.DateTimeIntervalType.Number
        ChartArea3.AxisX2.LabelStyle.Interval = 0
        ChartArea3.AxisX2.LabelStyle.IntervalOffset = 0
        ChartArea3.AxisX2.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisX2.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisX2.MajorGrid.Interval = 0
        ChartArea3.AxisX2.MajorGrid.IntervalOffset = 0
        ChartArea3.AxisX2.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisX2.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisX2.MajorTickMark.Interval = 0
        ChartArea3.AxisX2.MajorTickMark.IntervalOffset = 0
        ChartArea3.AxisX2.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisX2.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisY.LabelStyle.Interval = 0
        ChartArea3.AxisY.LabelStyle.IntervalOffset = 0
        ChartArea3.AxisY.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisY.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisY.MajorGrid.Enabled = False
        ChartArea3.AxisY.MajorGrid.Interval = 0
        ChartArea3.AxisY.MajorGrid.IntervalOffset = 0
        ChartArea3.AxisY.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisY.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightSteelBlue
        ChartArea3.AxisY.MajorGrid.LineStyle = Dundas.Charting.WinControl.ChartDashStyle.Dash
        ChartArea3.AxisY.MajorTickMark.Interval = 0
        ChartArea3.AxisY.MajorTickMark.IntervalOffset = 0
        ChartArea3.AxisY.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisY.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisY2.LabelStyle.Interval = 0
        ChartArea3.AxisY2.LabelStyle.IntervalOffset = 0
        ChartArea3.AxisY2.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisY2.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisY2.MajorGrid.Interval = 0
        ChartArea3.AxisY2.MajorGrid.IntervalOffset = 0
        ChartArea3.AxisY2.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisY2.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisY2.MajorTickMark.Interval = 0
        ChartArea3.AxisY2.MajorTickMark.IntervalOffset = 0
        ChartArea3.AxisY2.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.AxisY2.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea3.BackColor = System.Drawing.Color.Lavender
        ChartArea3.BorderColor = System.Drawing.Color.Empty
        ChartArea3.Name = "Default"
        ChartArea3.ShadowOffset = 2
        Me.Chart1.ChartAreas.Add(ChartArea3)
        Legend3.BackColor = System.Drawing.Color.Lavender
        Legend3.BorderColor = System.Drawing.Color.Gray
        Legend3.Docking = Dundas.Charting.WinControl.LegendDocking.Bottom
        Legend3.Name = "Default"
        Legend3.ShadowOffset = 2
        Me.Chart1.Legends.Add(Legend3)
        Me.Chart1.Location = New System.Drawing.Point(16, 39)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Palette = Dundas.Charting.WinControl.ChartColorPalette.Pastel
        Series4.CustomAttributes = "DrawSideBySide=False"
        Series4.EmptyPointStyle.CustomAttributes = "LabelStyle=Bottom"
        Series4.Name = "Series1"
        Series4.XValueIndexed = True
        Series4.XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
        Me.Chart1.Series.Add(Series4)
        Me.Chart1.Size = New System.Drawing.Size(688, 328)
        Me.Chart1.TabIndex = 15
        Me.Chart1.Text = "Chart1"
        Title2.Name = "Title1"
        Title2.Text = "Summary"
        Me.Chart1.Titles.Add(Title2)
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(34, 337)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(57, 45)
        Me.DataGridView1.TabIndex = 5
        Me.DataGridView1.Visible = False
        '
        'cboReviewer1
        '
        Me.cboReviewer1.FormattingEnabled = True
        Me.cboReviewer1.Location = New System.Drawing.Point(74, 15)
        Me.cboReviewer1.Name = "cboReviewer1"
        Me.cboReviewer1.Size = New System.Drawing.Size(168, 21)
        Me.cboReviewer1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Reviewer"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Chart2)
        Me.TabPage3.Controls.Add(Me.cboCompetency)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.cboReviewer2)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage3.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage3.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage3.Location = New System.Drawing.Point(1, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage3.Selected = False
        Me.TabPage3.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage3.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage3.Size = New System.Drawing.Size(736, 387)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Title = "Factors"
        Me.TabPage3.ToolTip = "Page"
        '
        'Chart2
        '
        Me.Chart2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Chart2.BorderLineColor = System.Drawing.Color.LightSlateGray
        Me.Chart2.BorderSkin.FrameBackColor = System.Drawing.Color.SteelBlue
        Me.Chart2.BorderSkin.FrameBackGradientEndColor = System.Drawing.Color.LightBlue
        Me.Chart2.BorderSkin.PageColor = System.Drawing.SystemColors.Control
        Me.Chart2.BorderSkin.SkinStyle = Dundas.Charting.WinControl.BorderSkinStyle.Emboss
        ChartArea2.Area3DStyle.Light = Dundas.Charting.WinControl.LightStyle.Realistic
        ChartArea2.AxisX.LabelsAutoFitStyle = CType(((((((Dundas.Charting.WinControl.LabelsAutoFitStyle.IncreaseFont Or Dundas.Charting.WinControl.LabelsAutoFitStyle.DecreaseFont) _
                        Or Dundas.Charting.WinControl.LabelsAutoFitStyle.OffsetLabels) _
                        Or Dundas.Charting.WinControl.LabelsAutoFitStyle.LabelsAngleStep30) _
                        Or Dundas.Charting.WinControl.LabelsAutoFitStyle.LabelsAngleStep45) _
                        Or Dundas.Charting.WinControl.LabelsAutoFitStyle.LabelsAngleStep90) _
                        Or Dundas.Charting.WinControl.LabelsAutoFitStyle.WordWrap), Dundas.Charting.WinControl.LabelsAutoFitStyle)
        ChartArea2.AxisX.LabelStyle.FontAngle = 60
        ChartArea2.AxisX.LabelStyle.IntervalOffset = 0
        ChartArea2.AxisX.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX.MajorGrid.Enabled = False
        ChartArea2.AxisX.MajorGrid.Interval = 0
        ChartArea2.AxisX.MajorGrid.IntervalOffset = 0
        ChartArea2.AxisX.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightSteelBlue
        ChartArea2.AxisX.MajorGrid.LineStyle = Dundas.Charting.WinControl.ChartDashStyle.Dash
        ChartArea2.AxisX.MajorTickMark.Interval = 0
        ChartArea2.AxisX.MajorTickMark.IntervalOffset = 0
        ChartArea2.AxisX.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX.MarksNextToAxis = False
        ChartArea2.AxisX.ScrollBar.ButtonColor = System.Drawing.Color.DarkGray
        ChartArea2.AxisX.ScrollBar.Size = 20
        ChartArea2.AxisX.View.SizeType = Dundas.Charting.WinControl.DateTimeIntervalType.Number
        ChartArea2.AxisX2.LabelStyle.Interval = 0
        ChartArea2.AxisX2.LabelStyle.IntervalOffset = 0
        ChartArea2.AxisX2.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX2.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX2.MajorGrid.Interval = 0
        ChartArea2.AxisX2.MajorGrid.IntervalOffset = 0
        ChartArea2.AxisX2.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX2.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX2.MajorTickMark.Interval = 0
        ChartArea2.AxisX2.MajorTickMark.IntervalOffset = 0
        ChartArea2.AxisX2.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisX2.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY.LabelStyle.Interval = 0
        ChartArea2.AxisY.LabelStyle.IntervalOffset = 0
        ChartArea2.AxisY.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY.MajorGrid.Enabled = False
        ChartArea2.AxisY.MajorGrid.Interval = 0
        ChartArea2.AxisY.MajorGrid.IntervalOffset = 0
        ChartArea2.AxisY.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.LightSteelBlue
        ChartArea2.AxisY.MajorGrid.LineStyle = Dundas.Charting.WinControl.ChartDashStyle.Dash
        ChartArea2.AxisY.MajorTickMark.Interval = 0
        ChartArea2.AxisY.MajorTickMark.IntervalOffset = 0
        ChartArea2.AxisY.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY2.LabelStyle.Interval = 0
        ChartArea2.AxisY2.LabelStyle.IntervalOffset = 0
        ChartArea2.AxisY2.LabelStyle.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY2.LabelStyle.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY2.MajorGrid.Interval = 0
        ChartArea2.AxisY2.MajorGrid.IntervalOffset = 0
        ChartArea2.AxisY2.MajorGrid.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY2.MajorGrid.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY2.MajorTickMark.Interval = 0
        ChartArea2.AxisY2.MajorTickMark.IntervalOffset = 0
        ChartArea2.AxisY2.MajorTickMark.IntervalOffsetType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.AxisY2.MajorTickMark.IntervalType = Dundas.Charting.WinControl.DateTimeIntervalType.Auto
        ChartArea2.BackColor = System.Drawing.Color.Lavender
        ChartArea2.BorderColor = System.Drawing.Color.Empty
        ChartArea2.Name = "Default"
        ChartArea2.ShadowOffset = 2
        Me.Chart2.ChartAreas.Add(ChartArea2)
        Legend2.BackColor = System.Drawing.Color.Lavender
        Legend2.BorderColor = System.Drawing.Color.Gray
        Legend2.Docking = Dundas.Charting.WinControl.LegendDocking.Bottom
        Legend2.Name = "Default"
        Legend2.ShadowOffset = 2
        Me.Chart2.Legends.Add(Legend2)
        Me.Chart2.Location = New System.Drawing.Point(19, 69)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.Palette = Dundas.Charting.WinControl.ChartColorPalette.Pastel
        Series5.CustomAttributes = "DrawSideBySide=False"
        Series5.EmptyPointStyle.CustomAttributes = "LabelStyle=Bottom"
        Series5.Name = "Series1"
        Series5.XValueIndexed = True
        Series5.XValueType = Dundas.Charting.WinControl.ChartValueTypes.Double
        Me.Chart2.Series.Add(Series5)
        Me.Chart2.Size = New System.Drawing.Size(688, 315)
        Me.Chart2.TabIndex = 14
        Me.Chart2.Text = "Chart2"
        Title3.Name = "Title1"
        Title3.Text = "Summary"
        Me.Chart2.Titles.Add(Title3)
        '
        'cboCompetency
        '
        Me.cboCompetency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompetency.FormattingEnabled = True
        Me.cboCompetency.Location = New System.Drawing.Point(90, 42)
        Me.cboCompetency.Name = "cboCompetency"
        Me.cboCompetency.Size = New System.Drawing.Size(168, 21)
        Me.cboCompetency.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Competency"
        '
        'cboReviewer2
        '
        Me.cboReviewer2.FormattingEnabled = True
        Me.cboReviewer2.Location = New System.Drawing.Point(90, 15)
        Me.cboReviewer2.Name = "cboReviewer2"
        Me.cboReviewer2.Size = New System.Drawing.Size(168, 21)
        Me.cboReviewer2.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Reviewer"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.cboReviewer)
        Me.TabPage4.Controls.Add(Me.dgSummary)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.dgvFactors)
        Me.TabPage4.Controls.Add(Me.dgvCompetency)
        Me.TabPage4.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage4.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage4.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage4.Location = New System.Drawing.Point(1, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage4.Selected = False
        Me.TabPage4.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage4.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage4.Size = New System.Drawing.Size(736, 387)
        Me.TabPage4.TabIndex = 7
        Me.TabPage4.Title = "Data"
        Me.TabPage4.ToolTip = "Page"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.wbv)
        Me.TabPage5.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage5.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage5.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage5.Location = New System.Drawing.Point(1, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage5.Selected = False
        Me.TabPage5.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage5.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage5.Size = New System.Drawing.Size(736, 387)
        Me.TabPage5.TabIndex = 8
        Me.TabPage5.Title = "XLS"
        Me.TabPage5.ToolTip = "Page"
        '
        'wbv
        '
        Me.wbv.AllowRangeExplorer = False
        Me.wbv.AllowShapeExplorer = False
        Me.wbv.AllowWorkbookDesigner = False
        Me.wbv.AllowWorkbookExplorer = False
        Me.wbv.Location = New System.Drawing.Point(3, 3)
        Me.wbv.Name = "wbv"
        Me.wbv.Size = New System.Drawing.Size(730, 381)
        Me.wbv.TabIndex = 0
        Me.wbv.WorkbookSetState = resources.GetString("wbv.WorkbookSetState")
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.dgvSum)
        Me.TabPage6.InactiveBackColor = System.Drawing.Color.Empty
        Me.TabPage6.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.TabPage6.InactiveTextColor = System.Drawing.Color.Empty
        Me.TabPage6.Location = New System.Drawing.Point(1, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.SelectBackColor = System.Drawing.Color.Empty
        Me.TabPage6.Selected = False
        Me.TabPage6.SelectTextBackColor = System.Drawing.Color.Empty
        Me.TabPage6.SelectTextColor = System.Drawing.Color.Empty
        Me.TabPage6.Size = New System.Drawing.Size(736, 387)
        Me.TabPage6.TabIndex = 9
        Me.TabPage6.Title = "Summary Table"
        Me.TabPage6.ToolTip = ""
        '
        'dgvSum
        '
        Me.dgvSum.AllowUserToAddRows = False
        Me.dgvSum.AllowUserToDeleteRows = False
        Me.dgvSum.AllowUserToResizeRows = False
        Me.dgvSum.BackgroundColor = System.Drawing.Color.White
        Me.dgvSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSum.Location = New System.Drawing.Point(18, 19)
        Me.dgvSum.MultiSelect = False
        Me.dgvSum.Name = "dgvSum"
        Me.dgvSum.ReadOnly = True
        Me.dgvSum.RowHeadersVisible = False
        Me.dgvSum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSum.Size = New System.Drawing.Size(700, 345)
        Me.dgvSum.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Name:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Period:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(342, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Job Title:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(342, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Department:"
        '
        'lblPeriod
        '
        Me.lblPeriod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPeriod.Location = New System.Drawing.Point(66, 48)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(219, 16)
        Me.lblPeriod.TabIndex = 11
        Me.lblPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName
        '
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblName.Location = New System.Drawing.Point(66, 30)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(219, 16)
        Me.lblName.TabIndex = 10
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblJobTitle
        '
        Me.lblJobTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJobTitle.Location = New System.Drawing.Point(413, 48)
        Me.lblJobTitle.Name = "lblJobTitle"
        Me.lblJobTitle.Size = New System.Drawing.Size(219, 16)
        Me.lblJobTitle.TabIndex = 13
        Me.lblJobTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDept
        '
        Me.lblDept.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDept.Location = New System.Drawing.Point(413, 30)
        Me.lblDept.Name = "lblDept"
        Me.lblDept.Size = New System.Drawing.Size(219, 16)
        Me.lblDept.TabIndex = 12
        Me.lblDept.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintResult, Me.ExportResult, Me.PrintGraph, Me.ExportGraph})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(761, 25)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'PrintResult
        '
        Me.PrintResult.Image = CType(resources.GetObject("PrintResult.Image"), System.Drawing.Image)
        Me.PrintResult.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintResult.Name = "PrintResult"
        Me.PrintResult.Size = New System.Drawing.Size(49, 22)
        Me.PrintResult.Text = "&Print"
        '
        'ExportResult
        '
        Me.ExportResult.Image = CType(resources.GetObject("ExportResult.Image"), System.Drawing.Image)
        Me.ExportResult.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportResult.Name = "ExportResult"
        Me.ExportResult.Size = New System.Drawing.Size(59, 22)
        Me.ExportResult.Text = "&Export"
        '
        'PrintGraph
        '
        Me.PrintGraph.Image = CType(resources.GetObject("PrintGraph.Image"), System.Drawing.Image)
        Me.PrintGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintGraph.Name = "PrintGraph"
        Me.PrintGraph.Size = New System.Drawing.Size(49, 22)
        Me.PrintGraph.Text = "&Print"
        '
        'ExportGraph
        '
        Me.ExportGraph.Image = CType(resources.GetObject("ExportGraph.Image"), System.Drawing.Image)
        Me.ExportGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportGraph.Name = "ExportGraph"
        Me.ExportGraph.Size = New System.Drawing.Size(59, 22)
        Me.ExportGraph.Text = "&Export"
        '
        'FrmReviewResultGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(761, 491)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblJobTitle)
        Me.Controls.Add(Me.lblDept)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmReviewResultGraph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Result Review"
        CType(Me.dgvCompetency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFactors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.ChartSum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        CType(Me.dgvSum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboReviewer As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvCompetency As System.Windows.Forms.DataGridView
    Friend WithEvents dgvFactors As System.Windows.Forms.DataGridView
    Friend WithEvents dgSummary As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl1 As Crownwood.DotNetMagic.Controls.TabControl
    Friend WithEvents TabPage1 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents TabPage2 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents TabPage3 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents TabPage4 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents ChartSum As Dundas.Charting.WinControl.Chart
    Friend WithEvents cboReviewer1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage5 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents wbv As SpreadsheetGear.Windows.Forms.WorkbookView
    Friend WithEvents TabPage6 As Crownwood.DotNetMagic.Controls.TabPage
    Friend WithEvents dgvSum As System.Windows.Forms.DataGridView
    Friend WithEvents cboReviewer2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboCompetency As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Chart2 As Dundas.Charting.WinControl.Chart
    Friend WithEvents Chart1 As Dundas.Charting.WinControl.Chart
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblJobTitle As System.Windows.Forms.Label
    Friend WithEvents lblDept As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PrintResult As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportResult As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintGraph As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportGraph As System.Windows.Forms.ToolStripButton
End Class
