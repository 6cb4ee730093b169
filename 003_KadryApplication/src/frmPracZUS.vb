' A list-style form built on BaseFormList that declares designer editing controls (dsTextBox,
' dsComboBox and dsComboBoxBool), each paired with a Label, and releases its component container
' on disposal.
Partial Class frmPracZUS
    Inherits KadryApplication.Controls.BaseFormList

    ''' <summary>
    ''' InitializeComponent must run here, because the WithEvents fields below stay Nothing until it
    ''' creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not when disposing is False as on a
        ' finalizer path.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs for both values of disposing, after local cleanup.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses attach to these controls' events.
    ''' </summary>
    Friend WithEvents dsZUS_PPE As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblZUS_PPE As System.Windows.Forms.Label
    Friend WithEvents dsKOD_ZAWODU As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKOD_ZAWODU As System.Windows.Forms.Label
    Friend WithEvents dsZUS_IDENTYFIKATOR As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblZUS_IDENTYFIKATOR As System.Windows.Forms.Label
    Friend WithEvents dsZGLOS_SPOL As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblZGLOS_SPOL As System.Windows.Forms.Label
    Friend WithEvents dsZGLOS_ZDROW As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblZGLOS_ZDROW As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpol_DATAOBOW As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblUbezpSpol_DATAOBOW As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpol_EMER As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUbezpSpol_EMER As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpol_RENT As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUbezpSpol_RENT As System.Windows.Forms.Label
    Friend WithEvents dsUbezpSpol_CHOR As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblUbezpSpol_CHOR As System.Windows.Forms.Label

End Class
