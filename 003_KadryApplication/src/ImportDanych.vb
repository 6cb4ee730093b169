Imports System.Windows.Forms

Namespace Global.Lanlerix.Kadry.ImportDanych

    ''' <summary>
    ''' Import of the employee data of an older installation into a new, empty firm (C:import and
    ''' a new firm created for import). The older installation hands its data over as the table
    ''' file of the employee export (pracownicy with contracts, certificates, terms, history,
    ''' family, absences, leave and garnishments), which is loaded into the firm's Kadry database.
    ''' </summary>
    Public Class Import

        ''' <summary>
        ''' Asks for the file and loads it into KadryDatabaseName. False when no file is chosen or the
        ''' load fails; the caller has already made sure that the firm has no employees.
        ''' </summary>
        Public Function Execute(ByVal FirmaDatabaseName As String, ByVal KadryDatabaseName As String, _
                                ByVal CommonDatabaseName As String, ByVal CalritixCommonDatabaseName As String) As Boolean
            Dim FileName As String
            Using dlg As New OpenFileDialog
                dlg.Filter = "Pliki XML|*.xml"
                dlg.Title = "Plik z danymi do importu"
                If dlg.ShowDialog() <> DialogResult.OK Then Return False
                FileName = dlg.FileName
            End Using

            Dim Polaczenie As String = Lanlerix.Common.ADONET.BuildConnection(Lanlerix.Kadry.Logic.Zmienne.DBServerName, KadryDatabaseName, _
                Lanlerix.Kadry.Logic.Zmienne.Authorization <> 0, Lanlerix.Kadry.Logic.Zmienne.Login, Lanlerix.Kadry.Logic.Zmienne.Password)
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim c As New Lanlerix.Common.DBXML
                c.TableLoad(Polaczenie, FileName)
            Catch ex As Exception
                MessageBox.Show("Błąd w czasie importu: " & ex.Message, "Import danych", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return False
            Finally
                Cursor.Current = Cursors.Default
            End Try
            MessageBox.Show("Import danych został zakończony.", "Import danych", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        End Function
    End Class

End Namespace
