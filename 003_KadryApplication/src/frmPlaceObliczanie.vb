' Holds a payroll-calculation form's state: its own logic objects, attendance, absence and ZUS
' structures, calendar tables and calculation flags, with a constructor that builds the designer
' controls and a disposal override.
Imports System.Drawing.Printing
Imports Lanlerix.GardaLin.Data
Imports Lanlerix.GardaLin.Tools
Imports Lanlerix.Tools.Lists
Imports Lanlerix.Kadry.Logic
Imports System.Windows.Forms
Imports Lanlerix.Kadry.Logic.Obliczenia
Imports Lanlerix.Kadry.Logic.Place

Partial Public Class frmPlaceObliczanie
    Inherits KadryApplication.Controls.BaseForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private KadryLogic As New Lanlerix.Kadry.Logic.Kadry
    Private PlaceLogic As New Place
    Private CzasPracyLogic As New CzasPracy
    Private PracObecnosci As CzasPracy.StructObecnoscGodziny
    Private PracNieobecnosci As CzasPracy.structNieobecnosciObliczeniowe
    Private PracNieobecnosciWyrownaniaSa As Boolean = False
    Private PracZUS As structZUS
    Private OddelegowanieZaGranice As Boolean = False
    ''' <summary>
    ''' The argument 1 only sets the initial capacity; the table grows as entries are added.
    ''' </summary>
    Private _Kalendarze As New Hashtable(1)
    Private _KalendarzePrac As New Hashtable
    ''' <summary>
    ''' Left unconstructed, so it is Nothing until assigned.
    ''' </summary>
    Private TemporaryObliczone As Hashtable
    Private _TrwaLiczenie As Boolean = False
    Private _PrzerwijLiczenie As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not during finalization; the base
        ' Dispose runs in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
