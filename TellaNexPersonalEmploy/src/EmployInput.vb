' Declares the controls and state for an input form that derives from the shared input-log base
' form. It has list boxes for qualifications, school history and company history, each with a
' context menu for editing and deleting entries. It also has address search buttons, class combo
' boxes, radio buttons and a calendar button. Every control is declared WithEvents, so any part of
' the partial class can attach handlers with Handles clauses. Module state records the edit mode
' as a DataRowState and the DataSet being edited. It also caps additional qualifications at five
' and uses a backspace character as the separator for address search results.
Imports Smart.Common.ClassLibrary.ConvertTextClass
Imports TellaNex.Definelib.EmployConst
Imports TellaNex.Definelib.EmployErrorConst
Imports TellaNex.Definelib.PersonalDefineConst
Imports TellaNex.Definelib.BaseFormName
Imports TellaNex.Definelib.DBConst
Imports TellaNex.Definelib.ProjectConst
Imports TellaNex.Definelib.SystemData
Imports TellaNex.Definelib.ConstClass
Imports TellaNex.Definelib.ConstCommon
Imports TellaNex.Definelib.KeyConst
Imports TellaNex.Definelib.ConstData


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EmployInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    ''' <summary>
    ''' Designer-style container for non-visual components owned by the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Edit, delete and all-delete items for the qualification list; the school and company history
    ''' menus below repeat this three-item pattern.
    ''' </summary>
    Friend WithEvents cmsQualification As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiQualificationEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiQualificationDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiQualificationAllDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAddressSearchP As System.Windows.Forms.Button
    Friend WithEvents lstQualificationID As System.Windows.Forms.ListBox
    Friend WithEvents lstSchoolName As System.Windows.Forms.ListBox
    Friend WithEvents lstCompanyName As System.Windows.Forms.ListBox
    Friend WithEvents cmsSchoolHistory As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiSchoolHistoryEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSchoolHistoryDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSchoolHistoryAllDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsCompanyHistory As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiCompanyHistoryEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCompanyHistoryDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCompanyHistoryAllDelete As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Second address search button, paired with btnAddressSearchP above.
    ''' </summary>
    Friend WithEvents btnAddressSearchC As System.Windows.Forms.Button
    Friend WithEvents cboSchoolHistoryClass As Smart.Common.ControlLibrary.ComboBox
    Friend WithEvents cboCompanyHistoryClass As Smart.Common.ControlLibrary.ComboBox
    Friend WithEvents rdoMarriedCheck1 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoDependentCheck1 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents lstQualificationDelete As System.Windows.Forms.ListBox
    Friend WithEvents CalenderButton1 As Smart.Common.ControlLibrary.CalenderButton

    Friend WithEvents lblEntryClassTitle As System.Windows.Forms.Label

    '************************************************************
    'モジュール定数など
    '************************************************************
    ' 連想配列の保持数用 ※追加資格は5つまで
    Private Const EntryLimit As Integer = 5

    ' 編集モード用
    Private m_editMode As DataRowState

    ' 編集中のデータ
    Private m_examineeData As DataSet

    ' 編集中の受験者No

    '住所検索結果受取用
    Private Const separator As Char = ControlChars.Back

End Class
