' Lists the user-ordered report definitions stored as *_report.xml files in the defrep subfolder
' of the application directory, and prints the one the user double-clicks. On load the form hides
' the mode panel, fills the list and shows a bold notice whose contact lines depend on a producer
' flag. loadReports builds a DefReportsKadry for each file and keeps only the matching ones. The
' double-click handler passes the selected file path to PrintStart under the key "xmlfile".
Imports System.IO
Imports Lanlerix.Kadry.Logic

Public Class frmWydrukiDefiniowane

    Private Sub frmWydrukiDefiniowane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        XPanelTryb.Visible = False
        lblKryteria.Text = "Wydruki definiowane (zamówione)"
        loadReports()
        Dim s As String = "UWAGA!" & ControlChars.NewLine & ControlChars.NewLine
        s += "Okno zawiera wykaz raportów/wydruków, które wykonano na indywidualne zlecenie użytkownika." & ControlChars.NewLine & ControlChars.NewLine
        s += "Jesli zauważyłeś brak raportu czy wydruku który ułatwiłby Ci pracę, istnieje mozliwość jego przygotowania." & ControlChars.NewLine
        s += "W celu ustalenia szczegółów skontaktuj się z nami:" & ControlChars.NewLine
        If KadryProducentCalritix Then
            s += "e-mail: biuro@firma-a.example" & ControlChars.NewLine
            s += "tel. 00 000 00 00 wewn.24" & ControlChars.NewLine
        Else
            s += "e-mail: pomoc@firma-b.example" & ControlChars.NewLine
        End If
        lblDescription.Font = New Font(lblDescription.Font, FontStyle.Bold)
        lblDescription.Text = s
    End Sub

    ''' <summary>
    ''' Returns False for every operation, so no standard command is reported as allowed on this
    ''' form.
    ''' </summary>
    Public Overrides ReadOnly Property GetAllowCommand(ByVal Operation As Lanlerix.Controls.Stale.Allow) As Boolean
        Get
            Return False
        End Get
    End Property

    Private Sub loadReports()
        Dim path As String = MyApplication.CurrentDirectory & "defrep" & System.IO.Path.DirectorySeparatorChar
        Dim s As String
        Dim files() As String = Nothing
        Try
            ' GetFiles throws when the folder is missing or unreadable; the handler then warns and
            ' returns, leaving the list as it was.
            files = Directory.GetFiles(path, "*_report.xml")
        Catch
            MsgBox("Brak zdefiniowanych raportów w katalogu \defrep\", MsgBoxStyle.Exclamation, "Raporty")
            Exit Sub
        End Try

        Dim arr(files.Length - 1) As String
        Dim idx As Integer = 0

        ' Cleared before refilling so a repeated load does not duplicate entries.
        ListView1.Items.Clear()

        Dim item As ListViewItem
        Dim def As DefReportsKadry

        For Each s In files
            ' The item text is the full file path, which XMLFIle later hands to printing.
            item = New ListViewItem(s)
            def = New DefReportsKadry(s)
            item.SubItems.Add(def.Name)
            item.SubItems.Add(def.Description)
            ' A report is listed only if it was defined for this application's product name and
            ' permits the current company database.
            If def.Program = Application.ProductName AndAlso def.DatabaseAllowed(Zmienne.FirmaDatabaseName) Then
                ListView1.Items.Add(item)
            End If
        Next
        ' Also reached when the folder exists but holds no files, or when every file was filtered
        ' out.
        If ListView1.Items.Count = 0 Then
            MsgBox("Brak zdefiniowanych raportów dla programu/aktualnej bazy", MsgBoxStyle.Exclamation, "Raporty")
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler runs on DoubleClick, not on selection change.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim hash As New WydrukiHashTable
        hash.Add("xmlfile", XMLFIle)
        PrintStart("wydrukidef", hash, 0)
    End Sub

    ''' <summary>
    ''' Returns an empty string when nothing is selected.
    ''' </summary>
    Function XMLFIle() As String
        If ListView1.SelectedItems.Count > 0 Then
            Return ListView1.SelectedItems(0).Text
        Else
            Return ""
        End If
    End Function
End Class
