Partial Public Class frmPracDane
    Inherits KadryApplication.Controls.BaseFormFiltr

    Friend WithEvents DsTypZawodowy As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Dsdataprawozawodu As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents dsMiastoWies As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents dslegitymacja_datawaznosci As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents dslegitymacja_numer As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents dslegitymacja_datawydania As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents dspierwsza_praca As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents dsstanowisko_robotnicze As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents DsTextBox23 As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Dsszczegolnewarunki As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents DsComboBoxBool1 As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents dsdo_termin As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Dssad_pracy_ind As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents dsKrajKod_AZ As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents lblPracaSpec_KOD As System.Windows.Forms.Label
    Friend WithEvents dskrajkod_AM As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents dskrajkod_ak As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents DsTextBox24 As Lanlerix.Controls.dsTextBox

End Class
