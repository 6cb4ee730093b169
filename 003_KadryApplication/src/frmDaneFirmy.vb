' Declares the controls and private state of a company-data form built on Controls.BaseFormList.
' The form has a tab control with six pages, pairs of labels and data-bound Lanlerix text and
' combo boxes for address, phone and registry codes, an address grid and a delete link. Every
' control is declared WithEvents, so any method of the class can bind to its events with a Handles
' clause. The constructor runs InitializeComponent, and Dispose releases the components container
' before handing off to the base form.
Imports Lanlerix.Controls

Imports Lanlerix.Cdn
Imports KadryApplication.Controls
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Application

Partial Public Class frmDaneFirmy
    Inherits Controls.BaseFormList

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The six tab pages are numbered 1 to 4, 6 and 7, with no TabPage5. Keep these names as they
    ''' are if code refers to them.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The ds-prefixed fields are Lanlerix data controls. Most of them have a lbl-prefixed caption
    ''' label beside them.
    ''' </summary>
    Friend WithEvents dsRODZAJ As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblRODZAJ As System.Windows.Forms.Label
    Friend WithEvents dsREPREZENTANT As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblREPREZENTANT As System.Windows.Forms.Label
    Friend WithEvents dsEKD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblEKD As System.Windows.Forms.Label
    Friend WithEvents lblNKP As System.Windows.Forms.Label
    Friend WithEvents dsUS_ID As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblUS_ID As System.Windows.Forms.Label
    Friend WithEvents dsOrganZalozycielski As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblOrganZalozycielski As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dsULICA As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsTELEFON2 As Lanlerix.Controls.dsTextBox
    ''' <summary>
    ''' The municipality, province and county fields use DsTextBoxDictionary, while the street, city
    ''' and postcode fields use plain dsTextBox.
    ''' </summary>
    Friend WithEvents dsGMINADZIELNICA As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblTELEFON2 As System.Windows.Forms.Label
    Friend WithEvents dsWOJEWODZTWO As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents lblKOD As System.Windows.Forms.Label
    Friend WithEvents lblULICA As System.Windows.Forms.Label
    Friend WithEvents lblWOJEWODZTWO As System.Windows.Forms.Label
    Friend WithEvents dsNRDOMU As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsPOCZTA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblMIASTO As System.Windows.Forms.Label
    Friend WithEvents lblNRDOMU As System.Windows.Forms.Label
    Friend WithEvents dsMIASTO As Lanlerix.Controls.dsTextBox
    Friend WithEvents dsNRMIESZKANIA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblPOCZTA As System.Windows.Forms.Label
    Friend WithEvents lblNRMIESZKANIA As System.Windows.Forms.Label
    Friend WithEvents lblPOWIAT As System.Windows.Forms.Label
    Friend WithEvents dsTELEFON1 As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblGMINADZIELNICA As System.Windows.Forms.Label
    Friend WithEvents dsKOD As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblTELEFON1 As System.Windows.Forms.Label
    Friend WithEvents dsPOWIAT As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' dsgAdresy holds the form's address rows in a grid.
    ''' </summary>
    Friend WithEvents dsgAdresy As Lanlerix.Controls.dsGrid
    Friend WithEvents dsNFZ As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblAdresTyp As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblWlasciciel As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dsGminakod As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblKasaCH_KOD As System.Windows.Forms.Label
    ''' <summary>
    ''' The ZUS-coded fields, such as the legal form, ownership form and employer size, use
    ''' DsTextBoxZUS.
    ''' </summary>
    Friend WithEvents dsZPCHR_TYP As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents DsTextBoxDictionary1 As KadryApplication.Controls.DsTextBoxDictionary
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents dsPFRONRej As Lanlerix.Controls.dsTextBox
    Friend WithEvents ddskodformaprawna As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents lblPracaSpec_KOD As System.Windows.Forms.Label
    Friend WithEvents dskodwielokoscpracodawcy As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dskodformawlasnosci As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Dskodszczegolowaformaprawna As KadryApplication.Controls.DsTextBoxZUS
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel raises LinkClicked instead of Click. Any delete handler must handle that event.
    ''' </summary>
    Friend WithEvents lblAdresDelete As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' FirmaLogic is created with the field and lives as long as the form.
    ''' </summary>
    Private FirmaLogic As New Firma(False)
    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Private ZUSWyrejestrowanie As Boolean = False
    ''' <summary>
    ''' The manager instance belongs to this form and is built when the form is built.
    ''' </summary>
    Private _AdresyManager As New dsTextBoxManager()
    ''' <summary>
    ''' Starts at -1, which matches no zero-based row index.
    ''' </summary>
    Private _AdresLastIndex As Integer = -1

    ''' <summary>
    ''' InitializeComponent must run before any control field is used. Until then every WithEvents
    ''' field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, so managed components are released
        ' only then. components may be Nothing when no designer component was added.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, whatever the value of disposing, so the form's own resources
        ' are released either way.
        MyBase.Dispose(disposing)
    End Sub
End Class
