' Designer-managed part of the EntryInput form, which extends InputLogBaseForm; it declares the
' component container, three controls and a few constants and fields, and its Dispose override
' releases the container before handing off to the base form.
Option Explicit On

Imports TellaNex.Common.Utility
Imports TellaNex.Common.Forms
Imports TellaNex.Business
Imports TellaNex.Personal.Employ.Reports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EntryInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblEditModeTitle As System.Windows.Forms.Label
    Friend WithEvents lstQualificationDelete As System.Windows.Forms.ListBox
    Friend WithEvents pnlDebug As System.Windows.Forms.Panel

    '定数 
    Private Const EntryLimit As Integer = 5

    '変数
    Private m_editMode As DataRowState
    Private m_applicantData As DataSet
    Private Const separator As Char = Chr(8)

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so nothing is disposed when the designer created no container or
        ' the call comes from finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, whatever the value of disposing, so the base form always gets to
        ' release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
