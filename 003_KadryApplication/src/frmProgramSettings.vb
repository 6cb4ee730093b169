''' <summary>
''' Lets the user view and edit three on/off program settings that are kept in the XML settings file
''' under the "frmmain" section. On load and on the Show command, ShowSettings reads the stored
''' values into the checkboxes. The Edit command unlocks the checkboxes. OK locks them again and
''' calls SaveSettings, which writes all three back. SaveSettings then copies the auto-refresh and
''' simple-menu flags onto fMain and has fMain rebuild its menu, so those two changes apply to the
''' running main form.
''' </summary>
Public Class frmProgramSettings
    Public Overrides Sub Execute(ByVal ProcedureName As String, ByVal ParamArray Parameters() As String)

        Select Case ProcedureName
            Case "show"

            Case "refresh"

        End Select
    End Sub
    ''' <summary>
    ''' Edit is the only operation this form reports as allowed; every other operation returns
    ''' False.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            If Operation = Lanlerix.Controls.Stale.Allow.Edit Or _
                    Operation = Lanlerix.Controls.Stale.Allow.Edit Then Return True Else Return False
        End Get
    End Property

    ''' <summary>
    ''' The checkboxes are editable only between Edit and OK/Show. Show discards unsaved ticks by
    ''' reloading from the file.
    ''' </summary>
    Public Overrides Sub CommandClick(ByVal Command As Lanlerix.Controls.Stale.CommandType, ByVal OptionalParameter As String, ByRef Cancel As Boolean)
        Select Case Command
            Case Lanlerix.Controls.Stale.CommandType.Edit
                chkRefresh.Enabled = True
                chkDeklaracje.Enabled = True
                chkwylaczOpcjeZaawansowane.Enabled = True
            Case Lanlerix.Controls.Stale.CommandType.Show
                chkRefresh.Enabled = False
                chkDeklaracje.Enabled = False
                chkwylaczOpcjeZaawansowane.Enabled = False
                ShowSettings()
            Case Lanlerix.Controls.Stale.CommandType.OK
                chkRefresh.Enabled = False
                chkDeklaracje.Enabled = False
                chkwylaczOpcjeZaawansowane.Enabled = False
                SaveSettings()
        End Select
    End Sub
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblKryteria.Text = "Ustawienia programu"
        XPanelTryb.Visible = False

        ShowSettings()
    End Sub

    Private Sub ShowSettings()
        Dim xml As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        ' The fallback values go in as text via CStr, and CBool converts the returned text back,
        ' so stored values must be Boolean text such as True or False.
        chkRefresh.Checked = CBool(xml.GetVariable("frmmain", "form.autorefresh", CStr(False)))
        chkDeklaracje.Checked = CBool(xml.GetVariable("frmmain", "deklaracje.formermonth", CStr(True)))
        chkwylaczOpcjeZaawansowane.Checked = CBool(xml.GetVariable("frmmain", "menu.simple", CStr(False)))
    End Sub

    Private Sub SaveSettings()
        Dim xml As New Lanlerix.Common.Xml.VariableInFile("KadrySettings.xml")
        xml.SetVariable("frmmain", "form.autorefresh", CStr(chkRefresh.Checked))
        xml.SetVariable("frmmain", "deklaracje.formermonth", CStr(chkDeklaracje.Checked))
        xml.SetVariable("frmmain", "menu.simple", CStr(chkwylaczOpcjeZaawansowane.Checked))

        ' The deklaracje setting is only written to the file and is not pushed to fMain here.
        ' MenuSimple must be set before MenuForUser runs so the rebuilt menu sees the new value.
        fMain.AutoFormRefresh = chkRefresh.Checked
        fMain.MenuSimple = chkwylaczOpcjeZaawansowane.Checked
        fMain.MenuForUser()
    End Sub
End Class
