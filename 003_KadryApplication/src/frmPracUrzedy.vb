' Shows an employee's bank, tax-office and tax-duty data in two modes: a grid for the group
' selected in the main form, or a detail editor for the selected employee. The Load handler binds
' the editor to Manager, sets up the grid, and fills the combo boxes and grid column dictionaries
' from XML dictionary files. Execute then reloads data for the current mode. Double-clicking a
' grid row switches to detail mode for that row. The Load handler must run before Execute, because
' the detail path reads dictZUS, which Load creates.
Imports Lanlerix.Kadry.Controls
Imports Lanlerix.Kadry.Logic
Imports Lanlerix.Controls
Imports Lanlerix.Common.Xml

Public Class frmPracUrzedy
    Inherits KadryApplication.Controls.BaseFormList

    ''' <summary>
    ''' Loaded in the Load handler and used only by ShowKodKraju to turn a country code into its
    ''' display name.
    ''' </summary>
    Private dictZUS As Lanlerix.Common.Xml.Dictionary

    Public Sub New()
        MyBase.New
        'Call for the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' "show" and "refresh" are handled the same way, and any other procedure name does nothing.
    ''' The bank and tax-office lists are reloaded on every call.
    ''' </summary>
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)
        Select Case ProcedureName
            Case "show", "refresh"
                With New CalritixCommon
                    dsBANK_ID.SetData(.BankiListShort(0), True)
                    dsUS_ID.SetData(.UrzedySkarboweListShort(0), True)
                End With
                Select Case ViewMode
                    Case enViewMode.Detail
                        With Manager
                            ' The record is fetched through Manager's Show command, using the
                            ' employee currently picked in the main form's selector as @id.
                            .ParameterCollection("@id").Value = modMain.fMain.PracownicyWybor1.CurrentID
                            .CommandClick(Lanlerix.Controls.Stale.CommandType.Show, "", False)
                        End With
                        ' Called after Manager has filled the controls, so the label describes the
                        ' code that was just loaded.
                        ShowKodKraju()
                        lblKryteria.Text = "Dla: " & modMain.fMain.PracownicyWybor1.cmbPracownicy.Text
                    Case enViewMode.List
                        With New Kadry
                            DsGridList.Fill(.UrzedyDataForGrid(modMain.fMain.PracownicyWybor1.CurrentGroupID))
                            lblKryteria.Text = "Dla: " & modMain.fMain.PracownicyWybor1.CmbDzialy.Text
                        End With
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The mode and the ID are set before the refresh, so Execute takes the detail branch for this
    ''' row; CLng fails on a key that is not numeric.
    ''' </summary>
    Protected Overrides Sub DsGridItemDblCLick(ByVal Item As dsGrid.dsGridItem)
        ViewMode = enViewMode.Detail
        modMain.fMain.PracownicyWybor1.CurrentID = CLng(Item.Key)
        Execute("refresh")
    End Sub

    ''' <summary>
    ''' Only Edit is allowed; every other operation returns False.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Select Case Operation
                Case Lanlerix.Controls.Stale.Allow.Edit
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property


    Private Sub frmPracDane_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Inicjacja
        With New Kadry
            ' The column indexes used below (2, 4, 5, 6, 9) depend on the column layout that
            ' UrzedyInitGrid creates.
            .UrzedyFillManager(Manager)
            Manager.AddControls(Me)
            .UrzedyInitGrid(DsGridList)

            With New CalritixCommon
                Me.DsGridList.Columns(2).Dictionary = .BankiListShort(0)
                Me.DsGridList.Columns(4).Dictionary = .UrzedySkarboweListShort(0)
            End With
            Dim DictKadry As Lanlerix.Common.Xml.Dictionary
            DictKadry = New Lanlerix.Common.Xml.Dictionary("Kadrydictionary.xml")
            Me.dictZUS = New Lanlerix.Common.Xml.Dictionary("Kadrydictionaryzus.xml")
            ' The same dictionary table feeds both the editor and its grid column, so both show
            ' the same text for a code.
            Me.dsidentyfikatorpit.SetData(DictKadry.GetDictionaryTable("identyfikatorpit", "string"), False)
            Me.DsGridList.Columns(5).Dictionary = DictKadry.GetDictionaryTable("identyfikatorpit", "string")
            Me.dsObowiazekPodatkowy.SetData(DictKadry.GetDictionaryTable("obowiazek.podatkowy", "string"), False)
            Me.DsGridList.Columns(6).Dictionary = DictKadry.GetDictionaryTable("obowiazek.podatkowy", "string")
            ' This name is read back as Sender.dictionaryname when the picker dialog opens.
            Me.dskrajNIP.DictionaryName = "krajsymbol"
            Dim Firma As New Lanlerix.Kadry.Logic.Firma(False)
            dsMiejscePracy.SetData(Firma.AdresyDzialalnosciNames, False)
            Me.DsGridList.Columns(9).Dictionary = Firma.AdresyDzialalnosciNames
            Me.DsGridList.BringToFront()
        End With

    End Sub

    Private Sub dsObowiazekPodatkowy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dsObowiazekPodatkowy.SelectedIndexChanged
        ' Index 1 enables the foreign NIP fields and index 0 disables them; any other index, such
        ' as -1, leaves them unchanged.
        Select Case dsObowiazekPodatkowy.SelectedIndex
            Case 0
                dszagranicznyNIP.Enabled = False
                Me.dskrajNIP.Enabled = False
            Case 1
                dszagranicznyNIP.Enabled = True
                Me.dskrajNIP.Enabled = True
        End Select
    End Sub

    Private Sub dskrajNIP_CommandUp(ByVal Sender As Object, ByVal mevent As System.Windows.Forms.MouseEventArgs) Handles dskrajNIP.CommandUp
        ' Opens the picker on the current text, then copies the chosen code and its description
        ' back before closing it.
        With New frmZusDictionary
            .ShowDictionary(Sender.dictionaryname, Sender.Text)
            dskrajNIP.Value = .KodZUS
            lblKraj.Text = .KodDescription
            .Close()
        End With
    End Sub
    ''' <summary>
    ''' Text that trims to "" clears the label without a lookup; any other code is looked up under
    ''' "krajsymbol".
    ''' </summary>
    Private Sub ShowKodKraju()
        Dim Kod As String = dskrajNIP.Text.Trim
        Select Case Kod
            Case ""
                lblKraj.Text = ""
            Case Else
                lblKraj.Text = Me.dictZUS.GetName("krajsymbol", Kod)
        End Select
    End Sub
End Class
