Partial Public Class frmPracZUS
    Inherits KadryApplication.Controls.BaseFormList

    Friend WithEvents lblNIEZDOLNOSC_OD As System.Windows.Forms.Label
    Friend WithEvents dsNIEZDOLNOSC_DO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNIEZDOLNOSC_DO As System.Windows.Forms.Label
    Friend WithEvents dsKOD_UBEZPIECZENIA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKOD_UBEZPIECZENIA As System.Windows.Forms.Label
    Friend WithEvents dsKasaCH_KOD As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents lblKasaCH_KOD As System.Windows.Forms.Label
    Friend WithEvents dsKasaCH_DATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKasaCH_DATA As System.Windows.Forms.Label

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dsKOD_POKREW As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents lblKOD_POKREW As System.Windows.Forms.Label
    Friend WithEvents dsWSPOLNE_GOSPOD As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblWSPOLNE_GOSPOD As System.Windows.Forms.Label
    Friend WithEvents dsKod_WYKSZTAL As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents lblKod_WYKSZTAL As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DsComboBoxBool1 As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DsComboBoxBool2 As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents dsPrzekroczeniPodstawyZUS As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dsSPec_schorzenie As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DsComboBoxBool3 As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents DsTextBoxZUS1 As KadryApplication.Controls.DsTextBoxZUS
End Class
