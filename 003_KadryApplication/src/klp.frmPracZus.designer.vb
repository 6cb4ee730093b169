Partial Class frmPracZUS
    Inherits KadryApplication.Controls.BaseFormList

    Friend WithEvents dsUbezpSpol_WYPAD As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUbezpSpol_WYPAD As System.Windows.Forms.Label
    Friend WithEvents dsUbezpZdrow_DATAOBOW As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblUbezpZdrow_DATAOBOW As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpol_EMER_F As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblUbezpSpol_EMER_F As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpol_RENT_F As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsUbezpSpol_CHOR_F As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsUbezpSpol_WYPAD_F As Lanlerix.Controls.dsComboBox

    Friend WithEvents dsUbezpSpolDobr_EMER As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUbezpSpolDobr_EMER As System.Windows.Forms.Label

    Friend WithEvents dsUbezpSpolDobr_RENT As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUbezpSpolDobr_RENT As System.Windows.Forms.Label

    Friend WithEvents dsUbezpSpolDobr_CHOR As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUbezpSpolDobr_CHOR As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpolDobr_EMERDATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblUbezpSpolDobr_EMERDATA As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpolDobr_RENTDATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsUbezpSpolDobr_CHORDATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsUbezpZdrowDobr_DATAOBOW As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblUbezpZdrowDobr_DATAOBOW As System.Windows.Forms.Label
    Friend WithEvents dsUbezpZdrowDobr_SKLADKA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblUbezpZdrowDobr_SKLADKA As System.Windows.Forms.Label
    Friend WithEvents dsGORNICZY_KOD As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents lblGORNICZY_KOD As System.Windows.Forms.Label
    Friend WithEvents dsGORNICZY_OD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblGORNICZY_OD As System.Windows.Forms.Label
    Friend WithEvents dsGORNICZY_DO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblGORNICZY_DO As System.Windows.Forms.Label
    Friend WithEvents dsPracaSpec_KOD As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents lblPracaSpec_KOD As System.Windows.Forms.Label
    Friend WithEvents dsPracaSpec_OD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblPracaSpec_OD As System.Windows.Forms.Label
    Friend WithEvents dsPracaSpec_DO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblPracaSpec_DO As System.Windows.Forms.Label
    Friend WithEvents dsWYREJ_UBSPOL As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblWYREJ_UBSPOL As System.Windows.Forms.Label
    Friend WithEvents dsWYREJ_UBZDROW As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblWYREJ_UBZDROW As System.Windows.Forms.Label
    Friend WithEvents dsWYREJ_EMER As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblWYREJ_EMER As System.Windows.Forms.Label
    Friend WithEvents dsWYREJ_RENT As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblWYREJ_RENT As System.Windows.Forms.Label
    Friend WithEvents dsWYREJ_CHOR As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblWYREJ_CHOR As System.Windows.Forms.Label
    Friend WithEvents dsWYREJ_WYPAD As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblWYREJ_WYPAD As System.Windows.Forms.Label
    Friend WithEvents dsWYREJ_ZDROW As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblWYREJ_ZDROW As System.Windows.Forms.Label
    Friend WithEvents dsWYREJ_EMER_KOD As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents lblWYREJ_EMER_KOD As System.Windows.Forms.Label
    Friend WithEvents dsWYREJ_RENT_KOD As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents dsWYREJ_CHOR_KOD As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents dsWYREJ_WYPAD_KOD As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents dsWYREJ_ZDROW_KOD As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents dsWYREJ_EMER_DATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsWYREJ_RENT_DATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsWYREJ_CHOROB_DATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsWYREJ_WYPAD_DATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsWYREJ_ZDROW_DATA As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsNIEPELNOSPR_OD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNIEPELNOSPR_OD As System.Windows.Forms.Label
    Friend WithEvents dsNIEPELNOSPR_DO As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNIEPELNOSPR_DO As System.Windows.Forms.Label
    Friend WithEvents dsNIEZDOLNOSC_KOD As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents lblNIEZDOLNOSC_KOD As System.Windows.Forms.Label
    Friend WithEvents dsNIEZDOLNOSC_OD As Lanlerix.Controls.dsTextBox
End Class
