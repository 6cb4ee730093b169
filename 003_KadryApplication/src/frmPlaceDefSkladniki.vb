' Declares a partial form, built on the filter base form, that lays out four tab pages, a selector
' control and data-bound text and combo boxes, each paired with a label, and keeps a Place logic
' object alongside them.
Imports Lanlerix

Partial Public Class frmPlaceDefSkladniki
    Inherits KadryApplication.Controls.BaseFormFiltr

    ''' <summary>
    ''' Container for non-visual components; released in Dispose and may stay Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handlers in any part of this partial class attach to these controls through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ucSkladnikiWybor As KadryApplication.Controls.SkladnikiWybor
    Friend WithEvents dsNAZWA As Lanlerix.Controls.dsTextBox
    Friend WithEvents lblNAZWA As System.Windows.Forms.Label
    Friend WithEvents dsSYSTEMOWY As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblSYSTEMOWY As System.Windows.Forms.Label
    Friend WithEvents dsFOR_ALL As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblFOR_ALL As System.Windows.Forms.Label
    Friend WithEvents lblSTALY As System.Windows.Forms.Label
    Friend WithEvents dsPOZIOM As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblPOZIOM As System.Windows.Forms.Label
    Friend WithEvents dsTRAKTUJ_JAKO As Lanlerix.Controls.dsComboBox
    Friend WithEvents lblTRAKTUJ_JAKO As System.Windows.Forms.Label
    Friend WithEvents dsDEC_URLOP As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblDEC_URLOP As System.Windows.Forms.Label
    Friend WithEvents dsDEC_CHOROBA As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblDEC_CHOROBA As System.Windows.Forms.Label
    Friend WithEvents dsPOTRACENIE As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblPOTRACENIE As System.Windows.Forms.Label
    Friend WithEvents dsKONTROLA As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents lblKONTROLA As System.Windows.Forms.Label
    Friend WithEvents dsZUS_KOD As KadryApplication.Controls.DsTextBoxZUS

    ''' <summary>
    ''' Created with each form instance, during field initialization before the constructor body
    ''' runs.
    ''' </summary>
    Dim PlaceLogic As New Lanlerix.Kadry.Logic.Place
    Dim XmlDoc As System.Xml.XmlDocument

    ''' <summary>
    ''' InitializeComponent builds the controls declared above; until it runs, those fields are
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Guards against disposing a container that was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is True, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
