Partial Public Class EntryInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    Friend WithEvents txtRequestNotes As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtQualificationName As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtTiming As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lstQualificationInfo As System.Windows.Forms.ListBox
    Friend WithEvents btnQualificationEntry As System.Windows.Forms.Button
    Friend WithEvents btnQualificationDelete As System.Windows.Forms.Button
    Friend WithEvents pnlIntroducer As System.Windows.Forms.Panel
    Friend WithEvents lblEntryOperatorName As System.Windows.Forms.Label
    Friend WithEvents lblEntryDate As System.Windows.Forms.Label
    Friend WithEvents txtBirthdayEra As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtBirthdayDay As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtBirthdayYear As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtBirthdayMonth As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lblBirthdayYearTitle As System.Windows.Forms.Label
    Friend WithEvents lblBirthdayMonthTitle As System.Windows.Forms.Label
    Friend WithEvents lblBirthdayDayTitle As System.Windows.Forms.Label
    Friend WithEvents pnlBirthdayJpn As System.Windows.Forms.Panel
    Friend WithEvents rdoSex1 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoSex2 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoNewGraduateClass1 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoNewGraduateClass2 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoGraduateClass1 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoGraduateClass2 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoGraduateClass3 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents btnQualificationSearch As System.Windows.Forms.Button
    Friend WithEvents cmsQualification As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAllDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblEntryOperatorID As System.Windows.Forms.Label
    Friend WithEvents lstQualificationID As System.Windows.Forms.ListBox
    Friend WithEvents lblEditMode As System.Windows.Forms.Label
    Friend WithEvents txtTelephone As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtPortablephone As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents pnlPhone As System.Windows.Forms.Panel
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnAddressSearch As System.Windows.Forms.Button
    Friend WithEvents rdoEntryClass1 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoEntryClass2 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoEntryClass3 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoEntryClass4 As Smart.Common.ControlLibrary.RadioButton

End Class
