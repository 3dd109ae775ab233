Imports CrystalDecisions.Windows.Forms

Namespace Common.Forms

    ''' <summary>
    ''' 帳票プレビュー画面
    ''' </summary>
    ''' <remarks>
    ''' 呼出し側が crvReportViewer.ReportSource に帳票を設定し、ShowDialog で表示する。
    ''' 帳票の破棄は呼出し側が行う。Esc キーで閉じる。
    ''' </remarks>
    Public Class ReportViewer
        Inherits System.Windows.Forms.Form

#Region " Field "
        ''' <summary>
        ''' InitializeComponent never assigns this container, so it stays Nothing unless something
        ''' else sets it; the Nothing check in Dispose relies on that.
        ''' </summary>
        Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' 帳票ビューワー(他アセンブリの呼出し側が ReportSource を設定するため Public)
        ''' </summary>
        Public WithEvents crvReportViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
#End Region

#Region " Constructor "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub
#End Region

#Region " Dispose "
        ''' <summary>
        ''' 破棄(設定された帳票は呼出し側の所有なので破棄しない)
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Try/Finally makes the base Dispose run even if disposing the container throws; the
            ' base disposes the viewer control through Controls, but not the report object held in
            ' ReportSource.
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub
#End Region

#Region " Layout "
        ''' <summary>
        ''' 画面項目の生成
        ''' </summary>
        Private Sub InitializeComponent()
            Me.crvReportViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
            Me.SuspendLayout()

            Me.crvReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
            Me.crvReportViewer.Location = New System.Drawing.Point(0, 0)
            Me.crvReportViewer.Name = "crvReportViewer"
            Me.crvReportViewer.TabIndex = 0

            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
            Me.ClientSize = New System.Drawing.Size(1000, 700)
            Me.Controls.Add(Me.crvReportViewer)
            Me.KeyPreview = True
            Me.MinimizeBox = False
            Me.Name = "ReportViewer"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "帳票プレビュー"

            Me.ResumeLayout(False)
        End Sub
#End Region

#Region " Event "
        ''' <summary>
        ''' Esc キーで画面を閉じる
        ''' </summary>
        Private Sub ReportViewer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            ' KeyPreview is True, so the form sees Escape before the focused viewer does.
            If e.KeyCode = System.Windows.Forms.Keys.Escape Then
                ' Marking the key handled keeps the viewer from also acting on Escape after the
                ' form has started closing.
                e.Handled = True
                Me.Close()
            End If
        End Sub
#End Region

    End Class

End Namespace
