' Declares a form that inherits BaseKreator, together with its private state and the controls it
' lays out. That state is a section key, an extension constant, an ID and number fields, a Place
' logic object and a SkladnikiWybor component. The controls are tab pages, labels, dsComboBox and
' dsTextBox fields and a file dialog. Both constructors pass through to the matching BaseKreator
' constructor and then call InitializeComponent, so the designer controls exist before any code
' added after that call. Dispose releases the designer container first and then hands over to the
' base class.
#Region "Imports"
Imports KadryLogic
Imports KadryApplication.DarkControls
Imports Lanlerix.Controls
Imports Lanlerix.Gus.JNG
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Controls.Enums

#End Region

Partial Public Class frmKreatorPlacPrac : Inherits KadryApplication.Controls.BaseKreator

#Region " Public Properties & Variables "
    ''' <summary>
    ''' Long field set to 0 at construction; any other value has to be assigned later by code of
    ''' this class.
    ''' </summary>
    Private PracForcedID As Long = 0
    ''' <summary>
    ''' Public so that a caller can set it after creating the form and before using it. It starts at
    ''' 0, while the private DefPlacNum starts at 1, so the two do not share a default.
    ''' </summary>
    Public CallNumerDefPlacy As Integer = 0
#End Region

#Region " Kontrolki Private "
    ''' <summary>
    ''' A Const has one value for every instance of the form, so this key cannot differ from one
    ''' form to another.
    ''' </summary>
    Private Const Section As String = "place.prac"
    Private KeyCommand As String
    Private PracownicyTyp As enTypWyboruOsoby
    Private NumerWyplaty As Integer
    ''' <summary>
    ''' WithEvents lets methods bind to this control's events through Handles clauses. Until
    ''' something assigns the field it holds Nothing, and none of those handlers can fire.
    ''' </summary>
    Private WithEvents SklWybor As KadryApplication.Controls.SkladnikiWybor
#End Region

#Region " Objekty prywatne "
    ''' <summary>
    ''' VB runs this initializer right after the base constructor returns and before
    ''' InitializeComponent, so LogicPlace already exists when the designer code runs.
    ''' </summary>
    Private LogicPlace As New Place
    ''' <summary>
    ''' Starts at 1. CallNumerDefPlacy is a separate public field that starts at 0.
    ''' </summary>
    Private DefPlacNum As Integer = 1
    ''' <summary>
    ''' Compile-time constant, shared in the same way as Section.
    ''' </summary>
    Private Const Extension As String = "SPL"
#End Region

#Region "Konstruktory"

    ''' <summary>
    ''' Parameterless constructor that uses the base class's parameterless constructor. The Windows
    ''' Forms designer needs a constructor like this to create the form at design time.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' The form name and the ExternalCall flag go to the base class before any control is built. If
    ''' ExternalCall is left out it is False, so the plain two-argument base call is the default
    ''' path.
    ''' </summary>
    Public Sub New(ByVal FormName As String, Optional ByVal ExternalCall As Boolean = False)
        'Przekazanie nazwy formularza i infrmacji o tym czy 
        ',formularz jest wywoływany z programu wywołującego czy docelowego
        MyBase.New(FormName, ExternalCall)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call and False when the finalizer runs.
        ' AndAlso stops the test early when components is Nothing, so a form without container
        ' components does not throw here.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both the disposing and the finalizer path, so the base form always gets to
        ' release its own resources whichever branch was taken above.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The tab control and its pages hold the labels and input controls below. Declaring them
    ''' Friend WithEvents lets other code in the same assembly reach them and lets handlers attach
    ''' with Handles.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblPremia As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' The dsComboBox and dsTextBox fields from here down are Lanlerix.Controls input controls
    ''' rather than standard WinForms ones, so their behaviour comes from that library.
    ''' </summary>
    Friend WithEvents dscbPodstawa As Lanlerix.Controls.dsComboBox
    Friend WithEvents dscbPremia As Lanlerix.Controls.dsComboBox
    Friend WithEvents dscbPotracenie As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsKwotaOdliczeniaOdPodatku As Lanlerix.Controls.dsTextBox
    Friend WithEvents dscbProgPodatkowy As Lanlerix.Controls.dsComboBox
    Friend WithEvents dscbKUP As Lanlerix.Controls.dsComboBox
    Friend WithEvents dscbUlgapodatkowa As Lanlerix.Controls.dsComboBox
    Friend WithEvents dscbZasilekPielegnacyjny As Lanlerix.Controls.dsComboBox
    Friend WithEvents dscbZasilekRodzinny As Lanlerix.Controls.dsComboBox
    Friend WithEvents dscbROR As Lanlerix.Controls.dsComboBox
    Friend WithEvents dscbDodatek As Lanlerix.Controls.dsComboBox
    Friend WithEvents dscbPodstawaTyp As Lanlerix.Controls.dsComboBox
    Friend WithEvents dstxtPodstawaWartosc As Lanlerix.Controls.dsTextBox
    Friend WithEvents dstxtDodatekNazwa As Lanlerix.Controls.dsTextBox
    Friend WithEvents dstxtDodatekWartosc As Lanlerix.Controls.dsTextBox
    Friend WithEvents dstxtPodstawaNazwa As Lanlerix.Controls.dsTextBox
    Friend WithEvents dstxtPremiaNazwa As Lanlerix.Controls.dsTextBox
    Friend WithEvents dstxtPremiaWartosc As Lanlerix.Controls.dsTextBox
    Friend WithEvents dstxtPotracenieNazwa As Lanlerix.Controls.dsTextBox
    Friend WithEvents dstxtPotraceniaWartosc As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents dsPotraceniaInneNazwa As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents dsPotraceniaInneWartosc As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsPotracenieInne As Lanlerix.Controls.dsComboBox
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents dscbUrodzenieDziecka As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents dscbDRNauka2 As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents dscbDRNauka As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents dscbDRrozpoczecieroku As Lanlerix.Controls.dsComboBox
    Friend WithEvents dscbDRRehabilitacja2 As Lanlerix.Controls.dsComboBox
    Friend WithEvents dscbDRReabilitacja As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents dsRORKwota As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents dsCBZasilekWychowawczy As Lanlerix.Controls.dsComboBox
    Friend WithEvents bllbPremia2 As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents dsPodstawaChorobowaMies As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents dsPodstawaUrlopowaMies As Lanlerix.Controls.dsComboBox
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents dsWlascPOdstZdrowMnoz As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents dsOddelegowanieZaGranice As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents dsWlascicielPodstawa30 As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents dsZerowaniePodstawyFPFGSP As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents dsMacierzynskiDodatkowy As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents dsZasilkiWyplacaZus As Lanlerix.Controls.dsComboBox
    Friend WithEvents dscbNadgodziny As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents dsNadgodzinyNazwa As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsnadgozinyWartosc As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dsEkwiwalentZaUrlop As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsRodzicielskiDodatkowy As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' A WithEvents dialog declared with the controls. It shows nothing until code calls its
    ''' ShowDialog method.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
#End Region

End Class
