Imports Lanlerix.Common

Partial Public Class Kadry

    ''' <summary>
    ''' One employee: the pracownicy row read once when the object is made, and the values the
    ''' declarations and printouts take from it.
    ''' </summary>
    Partial Public Class cPracownik

        ''' <summary>
        ''' The row is fetched once, here, and every property below reads from that copy. When no
        ''' row comes back, _row stays Nothing and every Item read gives its default.
        ''' </summary>
        Public Sub New(ByVal PracID As Long)
            _ID = PracID
            _row = Pracownik(PracID)
        End Sub

        Public ReadOnly Property ID() As Long
            Get
                Return _ID
            End Get
        End Property

        ''' <summary>
        ''' A column of the row (by name or index); NULL, a missing column or a missing row give
        ''' DefaultValue.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Column As Object, Optional ByVal DefaultValue As Object = Nothing) As Object
            Get
                If _row Is Nothing Then Return DefaultValue
                ' Only a string name is checked against the row's columns. An index is passed
                ' straight to the row.
                If TypeOf Column Is String AndAlso Not _row.Table.Columns.Contains(CStr(Column)) Then Return DefaultValue
                Return ADONET.CorrectNull(_row(Column), DefaultValue)
            End Get
        End Property

        ''' <summary>
        ''' Same as Item, except that the default here is an empty string rather than Nothing.
        ''' DBValue below behaves the same way.
        ''' </summary>
        Public Function Field(ByVal Column As String, Optional ByVal DefaultValue As Object = "") As Object
            Return Me(Column, DefaultValue)
        End Function

        Public Function DBValue(ByVal Column As String, Optional ByVal DefaultValue As Object = "") As Object
            Return Me(Column, DefaultValue)
        End Function

        Public ReadOnly Property Nazwisko() As String
            Get
                Return CStr(Me("nazwisko", "")).Trim
            End Get
        End Property
        Public ReadOnly Property Imie() As String
            Get
                Return CStr(Me("imie1", "")).Trim
            End Get
        End Property
        Public ReadOnly Property Imie2() As String
            Get
                Return CStr(Me("imie2", "")).Trim
            End Get
        End Property
        Public ReadOnly Property Imiona() As String
            Get
                ' The trim removes the joining space when the second name is empty, so "Ab" with
                ' no second name gives "Ab", not "Ab ".
                Return (Imie & " " & Imie2).Trim
            End Get
        End Property
        ''' <summary>Surname and first name, as the lists show them.</summary>
        Public ReadOnly Property Name() As String
            Get
                ' When both parts are empty, the result is an empty string.
                Return (Nazwisko & " " & Imie).Trim
            End Get
        End Property
        ''' <summary>The name made fit for a file name.</summary>
        Public ReadOnly Property Name_File() As String
            Get
                ' Spaces become underscores first, then each character that is invalid in a file
                ' name does too, so "Ab/c De" gives "Ab_c_De".
                Dim Ret As String = Name.Replace(" ", "_")
                For Each c As Char In System.IO.Path.GetInvalidFileNameChars()
                    Ret = Ret.Replace(c, "_"c)
                Next
                Return Ret
            End Get
        End Property
        Public ReadOnly Property PESEL() As String
            Get
                Return CStr(Me("pesel", "")).Trim
            End Get
        End Property
        Public ReadOnly Property NIP() As String
            Get
                Return CStr(Me("nip", "")).Trim
            End Get
        End Property
        ''' <summary>NIP with the dashes and spaces taken out.</summary>
        Public ReadOnly Property NIPnorm() As String
            Get
                ' Only dashes and spaces are removed. Any other separator stays in the result.
                Return NIP.Replace("-", "").Replace(" ", "")
            End Get
        End Property
        Public ReadOnly Property DokNumer() As String
            Get
                Return CStr(Me("doknumer", "")).Trim
            End Get
        End Property
        ''' <summary>Kind of identity document (dokrodz): 1 ID card, 2 passport, 3 none.</summary>
        Public ReadOnly Property DokRodzaj() As Integer
            Get
                Dim v As Object = Me("dokrodz", 0)
                ' A NULL or non-numeric dokrodz gives 0, which is none of the listed kinds.
                If IsNumeric(v) Then Return CInt(v)
                Return 0
            End Get
        End Property
        ''' <summary>plec: 0 man, 1 woman.</summary>
        Public ReadOnly Property Plec() As Integer
            Get
                Dim v As Object = Me("plec", 0)
                ' A NULL or non-numeric plec gives 0, so the person is treated as a man.
                If IsNumeric(v) Then Return CInt(v)
                Return 0
            End Get
        End Property
        Public ReadOnly Property PlecSymbol() As String
            Get
                ' Only 0 maps to "M". Any other value, such as 2, gives "K".
                Return IIf(Plec = 0, "M", "K")
            End Get
        End Property
        Public ReadOnly Property DataUrodzenia() As Date
            Get
                ' A NULL dataurodz gives Nothing, which as a Date is 1/1/0001.
                Return Me("dataurodz", Nothing)
            End Get
        End Property
        Public ReadOnly Property IdentyfikatorZagranicznyKOD() As String
            Get
                Return CStr(Me("krajzagrnip", "")).Trim
            End Get
        End Property
        Public ReadOnly Property DzialPracownikaName() As String
            Get
                Dim GrupaID As Long = CLng(Me("grupa_id", 0))
                ' A missing, NULL or non-positive grupa_id returns an empty string without
                ' querying dzialy.
                If GrupaID <= 0 Then Return ""
                ' The query runs on every read of this property, because the name is not cached.
                ' The query uses GetConnectionString rather than the row it was read from.
                Dim DT As DataTable = LogicSql.Query(GetConnectionString, "SELECT name FROM dzialy WHERE id=@id", New SqlClient.SqlParameter("@id", GrupaID))
                ' A grupa_id with no matching dzialy row also gives an empty string.
                If DT.Rows.Count = 0 Then Return ""
                Return ADONET.CorrectNull(DT.Rows(0)(0), "")
            End Get
        End Property
    End Class

End Class
