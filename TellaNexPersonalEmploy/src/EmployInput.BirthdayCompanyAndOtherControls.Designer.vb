Partial Class EmployInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    Friend WithEvents btnExamineeOtherEdit As System.Windows.Forms.Button
    Friend WithEvents txtAmbition As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtHobby As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtRequestDutyPlace As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtRequestOther As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtImportantNotice As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents ofdImage As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmsImage As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtPortableMailAddress As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblEntryDate As System.Windows.Forms.Label
    Friend WithEvents lblEntryOperatorName As System.Windows.Forms.Label
    Friend WithEvents pnlBirthdayJpn As System.Windows.Forms.Panel
    Friend WithEvents txtBirthdayDay As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lblBirthdayJpnTitle As System.Windows.Forms.Label
    Friend WithEvents txtBirthdayMonth As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lblBirthdayDayTitle As System.Windows.Forms.Label
    Friend WithEvents lblBirthdayMonthTitle As System.Windows.Forms.Label
    Friend WithEvents lblAge As System.Windows.Forms.Label
    Friend WithEvents lblBirthdayYearTitle As System.Windows.Forms.Label
    Friend WithEvents txtBirthdayYear As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents lblAgeTitle As System.Windows.Forms.Label
    Friend WithEvents txtBirthdayEra As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtTelephoneP As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtTelephoneC As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtPortablephone As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents flpDependentCheck As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdoDependentCheck2 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents lstExamineeCompanyHistory As System.Windows.Forms.ListBox
    Friend WithEvents lblCompanyClassTitle As System.Windows.Forms.Label
    Friend WithEvents lblCompanyTimingTitle As System.Windows.Forms.Label
    Friend WithEvents lblCompanyNameTitle As System.Windows.Forms.Label
    Friend WithEvents txtTimingC As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtCompanyName As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents btnDeleteExamineeCompanyHistory As System.Windows.Forms.Button
    Friend WithEvents btnUpdateExamineeCompanyHistory As System.Windows.Forms.Button
    Friend WithEvents lblEditModeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEditMode As System.Windows.Forms.Label
    Friend WithEvents lblEntryOperatorID As System.Windows.Forms.Label
    Friend WithEvents btnSearchExamineeQualification As System.Windows.Forms.Button
End Class
