Namespace Global.Lanlerix.KadryUpdate

    ''' <summary>
    ''' Updates the kadry database schema step by step to CurrentVersion, in the way of
    ''' GardaLin.FirmaUpdate: the version is the first row of the database's DESCRIPTION table.
    ''' kadry.sql creates the database at CurrentVersion, so there are no steps yet.
    ''' </summary>
    Public Class clsUpdate

        ''' <summary>
        ''' The version that kadry.sql writes into DESCRIPTION ('KADRY','1.0').
        ''' </summary>
        Private Const CurrentVersion As Decimal = 1.0D

        ''' <summary>
        ''' Runs the steps above the stored version and then stores CurrentVersion.
        ''' </summary>
        Public Sub TestAndExecute(ByVal ConnectionString As String, ByVal DatabaseName As String)
            ' The stored version is written with a dot, e.g. '1.0'.
            Dim version As Decimal = Decimal.Parse(GetDatabaseVersion(ConnectionString).Trim, Globalization.CultureInfo.InvariantCulture)
            If version >= CurrentVersion Then Exit Sub

            ' Steps for versions above 1.0 go here, each run when version is below its threshold.

            Dim q As String = "UPDATE DESCRIPTION SET version='" & CurrentVersion.ToString("0.0#", Globalization.CultureInfo.InvariantCulture) & "'"
            Global.Lanlerix.Common.ADONET.ExecuteQuery(ConnectionString, q, False)
        End Sub

        ''' <summary>
        ''' Reads the first row of DESCRIPTION; an empty table counts as 1.0.
        ''' </summary>
        Public Function GetDatabaseVersion(ByVal ConnectionString As String) As String
            Dim dt As System.Data.DataTable = Global.Lanlerix.Common.ADONET.GetQuery(ConnectionString, "SELECT version FROM DESCRIPTION", False, "KadryUpdate")
            If dt.Rows.Count = 0 Then Return "1.0"
            Return dt.Rows(0)(0).ToString()
        End Function

    End Class

End Namespace
