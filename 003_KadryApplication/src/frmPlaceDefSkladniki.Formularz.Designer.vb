Partial Class frmPlaceDefSkladniki
    Inherits KadryApplication.Controls.BaseFormFiltr

    Friend WithEvents DsComboBoxBool5 As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents DsComboBoxBool7 As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents dskontokosztow As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents dsStaly As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsDOD_PODSTdo13 As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents DsComboBoxBool8 As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents llLoad As System.Windows.Forms.LinkLabel
    Friend WithEvents llSave As System.Windows.Forms.LinkLabel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dsrozdysp_spec As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents dsrozdysp_rp7 As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents DsComboBoxBool6 As Lanlerix.Controls.dsComboBoxBool
End Class
