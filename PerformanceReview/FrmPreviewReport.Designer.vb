<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPreviewReport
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
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Me.dtEmpEventBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dsReport = New PerformanceReview.dsReport
        Me.dtGoalListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dsEmpGoal = New PerformanceReview.dsEmpGoal
        Me.Rptvwr = New Microsoft.Reporting.WinForms.ReportViewer
        CType(Me.dtEmpEventBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtGoalListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsEmpGoal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtEmpEventBindingSource
        '
        Me.dtEmpEventBindingSource.DataMember = "dtEmpEvent"
        Me.dtEmpEventBindingSource.DataSource = Me.dsReport
        '
        'dsReport
        '
        Me.dsReport.DataSetName = "dsReport"
        Me.dsReport.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'dtGoalListBindingSource
        '
        Me.dtGoalListBindingSource.DataMember = "dtGoalList"
        Me.dtGoalListBindingSource.DataSource = Me.dsEmpGoal
        '
        'dsEmpGoal
        '
        Me.dsEmpGoal.DataSetName = "dsEmpGoal"
        Me.dsEmpGoal.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Rptvwr
        '
        Me.Rptvwr.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "dsReport_dtEmpEvent"
        ReportDataSource1.Value = Me.dtEmpEventBindingSource
        Me.Rptvwr.LocalReport.DataSources.Add(ReportDataSource1)
        Me.Rptvwr.LocalReport.ReportEmbeddedResource = "PerformanceReview.rptEmpevent.rdlc"
        Me.Rptvwr.Location = New System.Drawing.Point(0, 0)
        Me.Rptvwr.Name = "Rptvwr"
        Me.Rptvwr.Size = New System.Drawing.Size(649, 430)
        Me.Rptvwr.TabIndex = 0
        '
        'FrmPreviewReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(649, 430)
        Me.Controls.Add(Me.Rptvwr)
        Me.Name = "FrmPreviewReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report"
        CType(Me.dtEmpEventBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtGoalListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsEmpGoal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Rptvwr As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents dtGoalListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dsEmpGoal As PerformanceReview.dsEmpGoal
    Friend WithEvents dtEmpEventBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dsReport As PerformanceReview.dsReport
End Class
