Partial Public Class EmployInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

    Friend WithEvents lblIntroducerTitle As System.Windows.Forms.Label
    Friend WithEvents txtIntroducer As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblBirthdayTitle As System.Windows.Forms.Label
    Friend WithEvents flpEntryClass As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdoEntryClass1 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoEntryClass2 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoEntryClass3 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoEntryClass4 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents lblFamilyNameTitle As System.Windows.Forms.Label
    Friend WithEvents txtBirthday As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtFirstName As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblExamineeNo As System.Windows.Forms.Label
    Friend WithEvents lblApplicantNOTitle As System.Windows.Forms.Label
    Friend WithEvents lblNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblNameKanaTitle As System.Windows.Forms.Label
    Friend WithEvents lblEntryDateTitle As System.Windows.Forms.Label
    Friend WithEvents lblFirstNameTitle As System.Windows.Forms.Label
    Friend WithEvents txtFamilyNameKana As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents flpSex As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdoSex1 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents rdoSex2 As Smart.Common.ControlLibrary.RadioButton
    Friend WithEvents txtFirstNameKana As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtFamilyName As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblSexTitle As System.Windows.Forms.Label
    Friend WithEvents lblEntryOperatorIDTitle As System.Windows.Forms.Label
    Friend WithEvents tabAddress As System.Windows.Forms.TabControl
    Friend WithEvents tbpParrentAddress As System.Windows.Forms.TabPage
    Friend WithEvents tbpContactAddress As System.Windows.Forms.TabPage
    Friend WithEvents txtAddressOtherP As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtAddressNOP As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblAddressPTitle As System.Windows.Forms.Label
    Friend WithEvents lblZipCodePTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddress1PTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddress2PTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddress3PTitle As System.Windows.Forms.Label
    Friend WithEvents lblTelephonePTitle As System.Windows.Forms.Label
    Friend WithEvents txtCityP As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblAllPrefecturesPTitle As System.Windows.Forms.Label
    Friend WithEvents txtPrefectureP As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtZipCodeP As Smart.Common.ControlLibrary.MaskedTextBox
    Friend WithEvents txtAddressOtherC As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents txtAddressNOC As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblAddressCTitle As System.Windows.Forms.Label
    Friend WithEvents lblZipCodeCTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddress1CTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddress2CTitle As System.Windows.Forms.Label
    Friend WithEvents lblAddress3CTitle As System.Windows.Forms.Label
    Friend WithEvents lblTelephoneCTitle As System.Windows.Forms.Label
    Friend WithEvents txtCityC As Smart.Common.ControlLibrary.TextBox
    Friend WithEvents lblAllPrefecturesCTitle As System.Windows.Forms.Label

End Class
