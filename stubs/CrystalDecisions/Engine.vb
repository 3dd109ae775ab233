' Stand-in: the report engine the program was written against is a commercial product that no
' package registry serves, so it is not rebuilt here. This file holds only the members the
' program and its typed reports use. A report keeps the data given to SetDataSource; no .rpt
' layout is loaded or rendered (CrystalReportViewer shows the report's name and its rows).
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data

Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>
    ''' A report: holds the data it is to print until it is disposed.
    ''' </summary>
    Public Class ReportDocument
        Inherits Component

        Private m_dataSource As DataTable

        ''' <summary>
        ''' Keeps the table the report prints. The table itself is kept, not a copy.
        ''' </summary>
        Public Sub SetDataSource(ByVal dataTable As DataTable)
            m_dataSource = dataTable
        End Sub

        ''' <summary>
        ''' The table last given to SetDataSource; Nothing before that and after Dispose.
        ''' </summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property DataSource() As DataTable
            Get
                Return m_dataSource
            End Get
        End Property

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                ' The table belongs to the caller; only the reference is dropped.
                m_dataSource = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' Base of the typed reports: a report named by the layout file it was made from.
    ''' </summary>
    Public Class ReportClass
        Inherits ReportDocument

        Private m_resourceName As String = String.Empty
        Private ReadOnly m_reportDefinition As New ReportDefinition()

        ''' <summary>
        ''' File name of the layout ("Name.rpt"). The typed reports override it with a fixed name.
        ''' </summary>
        Public Overridable Property ResourceName() As String
            Get
                Return m_resourceName
            End Get
            Set(ByVal value As String)
                m_resourceName = value
            End Set
        End Property

        ''' <summary>
        ''' The parts of the layout. No layout is loaded, so this is always the fixed set that
        ''' ReportDefinition describes.
        ''' </summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return m_reportDefinition
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The layout of a report. Without layout files every report has the same five sections:
    ''' ReportHeader, PageHeader, Details, ReportFooter, PageFooter (index 0 to 4).
    ''' </summary>
    Public Class ReportDefinition

        Private ReadOnly m_sections As New Sections(New String() { _
            "ReportHeaderSection1", _
            "PageHeaderSection1", _
            "DetailSection1", _
            "ReportFooterSection1", _
            "PageFooterSection1"})

        Public ReadOnly Property Sections() As Sections
            Get
                Return m_sections
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The sections of a layout, reached by zero-based position.
    ''' </summary>
    Public Class Sections

        Private ReadOnly m_items As Section()

        Friend Sub New(ByVal names As String())
            m_items = New Section(names.Length - 1) {}
            For i As Integer = 0 To names.Length - 1
                m_items(i) = New Section(names(i))
            Next
        End Sub

        ''' <summary>
        ''' The section at index; ArgumentOutOfRangeException outside 0 to Count - 1.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                If index < 0 OrElse index >= m_items.Length Then
                    Throw New ArgumentOutOfRangeException("index")
                End If
                Return m_items(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return m_items.Length
            End Get
        End Property
    End Class

    ''' <summary>
    ''' One section of a layout; only its name is known.
    ''' </summary>
    Public Class Section

        Private ReadOnly m_name As String

        Friend Sub New(ByVal name As String)
            m_name = name
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_name
            End Get
        End Property
    End Class

End Namespace
