' Stand-in: the report engine the program was written against is a commercial product that no
' package registry serves, so its viewer control is not rebuilt here. This control shows the
' report's name and the rows of the data given to the report, in a read-only grid; there is no
' page layout, printing or export.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>
    ''' Shows a report: its name above a read-only grid of its data.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly lblReportName As Label
        Private ReadOnly dgvData As DataGridView
        Private m_reportSource As Object

        Public Sub New()
            lblReportName = New Label()
            dgvData = New DataGridView()

            Me.SuspendLayout()

            lblReportName.Name = "lblReportName"
            lblReportName.Dock = DockStyle.Top
            lblReportName.Height = 28
            lblReportName.TextAlign = ContentAlignment.MiddleLeft
            lblReportName.Font = New Font(Me.Font.FontFamily, 12.0!, FontStyle.Bold)

            dgvData.Name = "dgvData"
            dgvData.Dock = DockStyle.Fill
            dgvData.ReadOnly = True
            dgvData.AllowUserToAddRows = False
            dgvData.AllowUserToDeleteRows = False
            dgvData.AllowUserToResizeRows = False
            dgvData.EditMode = DataGridViewEditMode.EditProgrammatically
            dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvData.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
            dgvData.RowHeadersVisible = False

            ' Fill is added first so that the Top label keeps its place above it.
            Me.Controls.Add(dgvData)
            Me.Controls.Add(lblReportName)
            Me.Name = "CrystalReportViewer"
            Me.Size = New Size(640, 480)

            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The report shown. A ReportDocument shows its name and data; anything else (or Nothing)
        ''' clears the view. The viewer does not take ownership: the caller disposes the report.
        ''' </summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
        Public Property ReportSource() As Object
            Get
                Return m_reportSource
            End Get
            Set(ByVal value As Object)
                m_reportSource = value
                ShowReport(TryCast(value, ReportDocument))
            End Set
        End Property

        Private Sub ShowReport(ByVal report As ReportDocument)
            If report Is Nothing Then
                lblReportName.Text = String.Empty
                dgvData.DataSource = Nothing
                Return
            End If

            lblReportName.Text = GetReportName(report)

            Dim data As DataTable = report.DataSource
            If data Is Nothing Then
                dgvData.DataSource = Nothing
            Else
                dgvData.DataSource = data.DefaultView
            End If
        End Sub

        ''' <summary>
        ''' ResourceName without its ".rpt" extension, or the class name when there is none.
        ''' </summary>
        Private Shared Function GetReportName(ByVal report As ReportDocument) As String
            Dim typed As ReportClass = TryCast(report, ReportClass)
            If typed IsNot Nothing AndAlso Not String.IsNullOrEmpty(typed.ResourceName) Then
                Dim name As String = typed.ResourceName
                If name.EndsWith(".rpt", StringComparison.OrdinalIgnoreCase) Then
                    name = name.Substring(0, name.Length - 4)
                End If
                Return name
            End If
            Return report.GetType().Name
        End Function

    End Class

End Namespace
