' Declares the controls, SQL filter fragments and private state of a form derived from
' Controls.BaseForm, together with its constructor and disposal. Every control field uses
' WithEvents, so Handles clauses in other parts of the partial class can subscribe to its events.
' Option Strict Off lets this file use late binding and implicit narrowing conversions.
Option Strict Off

Imports KadryLogic
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Utilities


Partial Public Class FrmPlaceDeklaracjePIT
    Inherits Controls.BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Until InitializeComponent runs, these fields hold Nothing. Assigning a new control to a
    ''' WithEvents field moves any Handles subscriptions over to that new instance.
    ''' </summary>
    Friend WithEvents panWybor As System.Windows.Forms.Panel
    Friend WithEvents frmDodatki As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lstInfOKosztach As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lstPitR As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents fraOkres As System.Windows.Forms.GroupBox
    Friend WithEvents panDaty As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDataDo As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDataOd As Lanlerix.Controls.dsTextBox
    Friend WithEvents txtMiesiac As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtRok As Lanlerix.Controls.dsTextBox
    Friend WithEvents fraOswiadczenie As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNazwisko As Lanlerix.Controls.dsTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtImie As Lanlerix.Controls.dsTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstWersja As System.Windows.Forms.ListBox
    Friend WithEvents optpit40 As System.Windows.Forms.RadioButton
    Friend WithEvents optpit11 As System.Windows.Forms.RadioButton
    Friend WithEvents optpit4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblMies As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dscbNIP3 As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lstPrac As Lanlerix.Controls.dsComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DsgEdit As Lanlerix.Controls.dsGrid
    Friend WithEvents XPanelCommand2 As Lanlerix.Controls.XPanelCommand
    Friend WithEvents optPit2 As System.Windows.Forms.RadioButton
    Friend WithEvents chkPrefiksNaczelnik As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dsDataPrzekazaniaZaliczki As Lanlerix.Controls.dsTextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents dsDeklaracjiList As Lanlerix.Controls.dsGrid
    Friend WithEvents dsprzegladDeklaracjiType As Lanlerix.Controls.dsComboBox
    Friend WithEvents dsRodzajFormularza As Lanlerix.Controls.dsComboBox
    Friend WithEvents optPit4R As System.Windows.Forms.RadioButton
    Friend WithEvents chkEdeklaracje As System.Windows.Forms.CheckBox
    Friend WithEvents dsPobracWyn As Lanlerix.Controls.dsComboBoxBool
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkEdEklaracjeInfor As System.Windows.Forms.CheckBox
    Friend WithEvents optPIT8C As System.Windows.Forms.RadioButton
    Friend WithEvents optIFT1r As System.Windows.Forms.RadioButton
    Friend WithEvents optPit8AR As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Dim at class level makes these fields Private. Each Long starts at 0 until other code sets
    ''' it.
    ''' </summary>
    Dim _pracID As Long
    Dim _GroupID As Long
    Dim _CurrentDeklaracjaPracID As Long


#Region "Stałe SQL - filtry "
    ''' <summary>
    ''' Each fragment begins with " and", so it is meant to be appended after an existing WHERE
    ''' condition and not used as a whole clause.
    ''' </summary>
    Private Const SqlWhereBezPodatkuZryczaltowanego As String = " and podatek_zryczaltowany_typ=0"
    ''' <summary>
    ''' This fragment differs from the one above only in the podatek_zryczaltowany_typ value it
    ''' matches, 2 instead of 0.
    ''' </summary>
    Private Const SqlWhereNierezydent As String = " and podatek_zryczaltowany_typ=2"
    ''' <summary>
    ''' This fragment keeps only rows whose KWOTA_koszty equals exactly zero.
    ''' </summary>
    Private Const SqlWhereKoszty0 As String = " and KWOTA_koszty=0"
#End Region
#Region "Zmienne prywatne"
    Private BezPracodawcow As Integer = -14
    Private _currentPracIdentyfikatorNIP As Boolean
    ''' <summary>
    ''' A single Place instance is created together with the form and is shared by all of the form's
    ''' methods.
    ''' </summary>
    Private Place As New Lanlerix.Kadry.Logic.Place
    ''' <summary>
    ''' Hashtable values come back as Object. Option Strict Off lets callers use them without
    ''' explicit casts.
    ''' </summary>
    Private _Param As Hashtable

    Private _generateFirst As Boolean
    Private _generateLast As Boolean

    Private _checkMsg As String
    ''' <summary>
    ''' The explicit False is the same as the Boolean default.
    ''' </summary>
    Private przerwijGenerowanieZbiorczejEDeklaracji As Boolean = False
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because until then those
    ''' fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only when disposing is True, meaning an explicit Dispose call.
        ' The Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class cleanup runs last, after this form's own components have been released.
        MyBase.Dispose(disposing)
    End Sub
End Class
