Partial Public Class Place
    Inherits BaseLogic

    ''' <summary>
    ''' Adjusts one component row in place and adds it to the caller's running sums. Rows of type 34
    ''' and 208 first have both value columns lowered by the reduction totals passed in. The row
    ''' then goes into K0, K1 or K4 according to srd_chor_typ. Case 4 rows with staly = 2 also raise
    ''' the two ByRef reduction totals, so a reduction only reaches type 34/208 rows that the caller
    ''' passes in after the rows that built it up.
    ''' </summary>
    Public Sub SrednieDzienneWynagrodzenieChorobaObliczPom(ByRef row As DataRow, ByVal WspUzup As Decimal, ByRef PracObec As CzasPracy.StructObecnoscGodziny, ByRef PracNB As CzasPracy.structNieobecnosciObliczeniowe, ByRef kal As CzasPracy.structKalendarz, ByRef K0 As Decimal, ByRef K1 As Decimal, ByRef K4 As Decimal, ByRef WartoscObnizeniaPodstawyChorobowejUrlop As Decimal, ByRef WartoscObnizeniaPodstawyChorobowejOkolicz As Decimal)
        Select Case CInt(row("traktuj_jako"))

            Case 34
                '-OKres Urlopu Bezpłatnego
                row("skl_wartosc") = row("skl_wartosc") - WartoscObnizeniaPodstawyChorobowejUrlop : If row("skl_wartosc") < 0 Then row("skl_wartosc") = 0
                ' The second value column gets the same reduction and the same floor at zero, e.g.
                ' 500 minus 620 leaves 0, not -120.
                row("skl_wartosc2") = row("skl_wartosc2") - WartoscObnizeniaPodstawyChorobowejUrlop : If row("skl_wartosc2") < 0 Then row("skl_wartosc2") = 0

            Case 208
                '-ZAsiłek Opiekuńczy
                row("skl_wartosc") = row("skl_wartosc") - WartoscObnizeniaPodstawyChorobowejOkolicz : If row("skl_wartosc") < 0 Then row("skl_wartosc") = 0
                row("skl_wartosc2") = row("skl_wartosc2") - WartoscObnizeniaPodstawyChorobowejOkolicz : If row("skl_wartosc2") < 0 Then row("skl_wartosc2") = 0
        End Select

        ' srd_chor_typ values other than 0, 1 and 4 add nothing to any sum.
        Select Case CInt(row("srd_chor_typ"))
            Case 0 'Doba - do K0
                ' With no days worked, K0 is set back to 0 rather than left as it is, which also
                ' drops whatever earlier rows had added to it.
                If PracObec.DniPrzepracowane = 0 Then
                    K0 = 0
                Else
                    ' Only the K0 branch multiplies by WspUzup; K1 and the non-staly K4 branch add
                    ' raw values.
                    K0 += row("skl_wartosc") * WspUzup
                End If
            Case 1 'Miesiąc poprzedni - do K1
                K1 += row("skl_wartosc")
            Case 4 'Variable for r 2013 and 2014
                ' Only staly = 2 rows are rescaled through an hourly rate; any other row adds its
                ' second value column to K4 as stored.
                If row("staly") = 2 Then
                    ' The zero check keeps the division below from failing; with no normal hours
                    ' the row adds nothing to K4 or to either reduction.
                    If PracObec.GodzinyNormalne > 0 Then
                        ' Hourly rate times working hours of the calendar, e.g. 1000 / 120 * 160 =
                        ' 1333.333…, passed to Zaokr with step 0.01.
                        K4 += Lanlerix.Common.Formating.Zaokr(row("skl_wartosc") / PracObec.GodzinyNormalne * kal.GodzinyRobocze, 0.01D)
                        ' The same hourly rate times paid leave hours builds the amount later
                        ' taken off type 34 rows; the next line does the same with the other leave
                        ' hours for type 208 rows.
                        WartoscObnizeniaPodstawyChorobowejUrlop += Lanlerix.Common.Formating.Zaokr(row("skl_wartosc") / PracObec.GodzinyNormalne * PracNB.GodzinyUrlopuZWynagrodzeniemTylkoUrlop, 0.01D)
                        WartoscObnizeniaPodstawyChorobowejOkolicz += Lanlerix.Common.Formating.Zaokr(row("skl_wartosc") / PracObec.GodzinyNormalne * PracNB.GodzinyUrlopuZWynagrodzeniemTylkoOkolicz, 0.01D)
                    End If
                Else
                    K4 += row("skl_wartosc2")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns a rate chosen by year and month bands. Older periods get a fixed rate. In the newest
    ''' band the default rate is kept unless one component amount is below the sum of two others; in
    ''' that case it becomes a ratio of those amounts. Amounts come from the year/month query when
    ''' OkresID is 0, otherwise from the given period.
    ''' </summary>
    Public Function GetChoroboweObnizanieProcent(ByVal Rok As Integer, ByVal Miesiac As Integer, ByVal PracID As Long, Optional ByVal OkresID As Long = 0) As Decimal
        If Rok >= 2008 Then
            '2014 maja zostal wprowadzony wzor jak nizej
            'od 2008 roku ZUS jest obnizany max o 16%
            Dim ZUS As Decimal = 0.1371D
            Dim Przych_sci As Decimal = 0
            Dim RyczaltHospVeh As Decimal = 0
            Dim AmmountToLookup As Decimal = 0
            ' OkresID = 0 means no period is known, so amounts are looked up by year and month
            ' with a traktuj_jako filter string; otherwise they are read directly for that period.
            If OkresID = 0 Then
                Przych_sci = Me.GetObliczonaKwota(PracID, Rok, Miesiac, "traktuj_jako=" & enSkladnikWedlugR2013.Skl_PoDod_FP7, False)
                RyczaltHospVeh = Me.GetObliczonaKwota(PracID, Rok, Miesiac, "traktuj_jako=" & CStr(enSkladnikWedlugR2013.RyczaltHospVeh), False)
                RyczaltHospVeh += Me.GetObliczonaKwota(PracID, Rok, Miesiac, "traktuj_jako=" & enSkladnikWedlugR2013.RyczałtDiety, False)
                '2014 -
                AmmountToLookup = Me.GetObliczonaKwota(PracID, Rok, Miesiac, "traktuj_jako=" & enSkladnikWedlugR2013.ZUSFirmowaSIWAProc, False)
            Else
                Przych_sci = Me.ObliczonyGetWartosc(PracID, OkresID, enSkladnikWedlugR2013.Skl_PoDod_FP7, enSkladnikWg.TraktujJako)
                RyczaltHospVeh = Me.ObliczonyGetWartosc(PracID, OkresID, enSkladnikWedlugR2013.RyczaltHospVeh, enSkladnikWg.TraktujJako)
                RyczaltHospVeh += Me.ObliczonyGetWartosc(PracID, OkresID, enSkladnikWedlugR2013.RyczałtDiety, enSkladnikWg.TraktujJako)
                '2014 
                AmmountToLookup = Me.ObliczonyGetWartosc(PracID, OkresID, enSkladnikWedlugR2013.ZUSFirmowaSIWAProc, enSkladnikWg.TraktujJako)
            End If
            ' Example: Przych_sci 800, RyczaltHospVeh 1000, AmmountToLookup 120 gives 120 / 1000 =
            ' 0.12; with Przych_sci at 1000 or more the default rate is returned.
            If Przych_sci < RyczaltHospVeh Then
                'Spadek przychodow ponizej wzgledem roku poprzedniego
                '... obniz ZUS tak aby sumarycznie byl maks. 2008-16%, 2009-21%, 2010-27.5%, 2011-30%
                ZUS = AmmountToLookup / RyczaltHospVeh
            End If
            Return ZUS
        ElseIf Rok = 2007 And Miesiac >= 7 Then
            '2007 (C,P) - od 2011 Jednostki budzetowe tez plac ZUS, przeniesiono 3,71% obciazeni ubezpieczeniowego na pracownika tak aby to samo bylo w jedn. budzet.
            Return 0.1571D
        Else
            'Else Przed 2007.7
            Return 0.1871D
        End If
    End Function

    ''' <summary>
    ''' Builds a text listing an employee's absence periods within the calendar year of NaDzien.
    ''' Five categories are queried in a fixed order. Each category that has rows adds a heading,
    ''' "start do end; " for each row (taken from columns 0 and 1), then a new line. Empty
    ''' categories add nothing, so with no absences the result is an empty string.
    ''' </summary>
    Public Function ZaswiadczenieDoZasilkuNieobecnosci(ByVal PracID As Long, ByVal NaDzien As Date) As String
        Dim cp As New CzasPracy
        ' The window is always the whole year of NaDzien, 1 January to 31 December, whatever the
        ' day given.
        Dim DaO As Date = DateSerial(NaDzien.Year, 1, 1)
        Dim DaD As Date = DateSerial(NaDzien.Year, 12, 31)

        Dim Dtb As DataTable
        Dim Row As DataRow
        Dim str As String = ""
        '-Chorobowe Wyn
        Dtb = cp.NieobecnosciListDaty(PracID, DaO, DaD, CzasPracy.enGrupyNieobecnosci.ChoroboweWynID, CzasPracy.enNieobecnosciTypy.NieWybrana, "")
        If Dtb.Rows.Count > 0 Then
            str &= "Okresy wynagrodzenia chorobowego: "
            For Each Row In Dtb.Rows
                str &= Row(0) & " do " & Row(1) & "; "
            Next
            str &= ControlChars.NewLine
        End If
        '-Chorobowe Zas
        Dtb = cp.NieobecnosciListDaty(PracID, DaO, DaD, CzasPracy.enGrupyNieobecnosci.ChoroboweZasID, CzasPracy.enNieobecnosciTypy.NieWybrana, "")
        If Dtb.Rows.Count > 0 Then
            str &= "Okresy zasiłku chorobowego: "
            For Each Row In Dtb.Rows
                str &= Row(0) & " do " & Row(1) & "; "
            Next
            str &= ControlChars.NewLine
        End If
        '-Umaciez
        Dtb = cp.NieobecnosciListDaty(PracID, DaO, DaD, CzasPracy.enGrupyNieobecnosci.NieUwzgledniaj, CzasPracy.enNieobecnosciTypy.Urlopmacierzynski, "")
        If Dtb.Rows.Count > 0 Then
            str &= "Okresy urlopu macierzyńskiego: "
            For Each Row In Dtb.Rows
                str &= Row(0) & " do " & Row(1) & "; "
            Next
            str &= ControlChars.NewLine
        End If
        ' Maternity and care leave are picked by absence type under the NieUwzgledniaj group,
        ' while the other three categories are picked by group with type NieWybrana.
        Dtb = cp.NieobecnosciListDaty(PracID, DaO, DaD, CzasPracy.enGrupyNieobecnosci.NieUwzgledniaj, CzasPracy.enNieobecnosciTypy.Urlopopiekunczy, "")
        If Dtb.Rows.Count > 0 Then
            str &= "Okresy urlopu opiekuńczego: "
            For Each Row In Dtb.Rows
                str &= Row(0) & " do " & Row(1) & "; "
            Next
            str &= ControlChars.NewLine
        End If
        '-Rehabilitacyjne
        Dtb = cp.NieobecnosciListDaty(PracID, DaO, DaD, CzasPracy.enGrupyNieobecnosci.RehabilitacyjneID, CzasPracy.enNieobecnosciTypy.NieWybrana, "")
        If Dtb.Rows.Count > 0 Then
            str &= "Okresy zasiłku rehabilitacyjnego: "
            For Each Row In Dtb.Rows
                str &= Row(0) & " do " & Row(1) & "; "
            Next
            str &= ControlChars.NewLine
        End If
        Return str
    End Function


    ''' <summary>
    ''' Feeds a selection list: ids with names aliased as "name", sorted alphabetically.
    ''' </summary>
    Public Function ListyPlacDef() As DataTable
        Dim Sql As String
        Sql = "SELECT id,nazwa as name FROM PL_LISTAPLAC_DEF ORDER BY nazwa"
        Return Lanlerix.Common.ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
    End Function

    ''' <summary>
    ''' MAX over an empty table gives a null, which CorrectNull turns into 1000, so the first
    ''' imported definition gets id 1001.
    ''' </summary>
    Public Function ListyPlacDefMaxID() As Long
        Dim Sql As String
        Dim Dtb As DataTable
        Sql = "SELECT max(id) FROM PL_LISTAPLAC_DEF"
        Dtb = Lanlerix.Common.ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
        If Dtb.Rows.Count > 0 Then
            Return Lanlerix.Common.ADONET.CorrectNull(Dtb.Rows(0).Item(0), CLng(1000))
        Else
            Return 1000
        End If
    End Function

    ''' <summary>
    ''' SELECT * returns the table's own column order, which ListaPlacDefSave writes out unchanged;
    ''' returns Nothing when the id does not exist.
    ''' </summary>
    Public Function ListyPlacDef(ByVal ID As Long) As DataRow
        Dim Sql As String
        Dim Dtb As DataTable
        Sql = "SELECT * FROM PL_LISTAPLAC_DEF WHERE id=" & ID
        Dtb = Lanlerix.Common.ADONET.GetQuery(ConnectionString, Sql, False, "ADO.NET")
        If Dtb.Rows.Count > 0 Then
            Return Dtb.Rows(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Inserts with typ and format fixed at 1. Each entry of ColsVal, counted from 1, fills the
    ''' matching Val column, e.g. three values fill Val1, Val2 and Val3. Single quotes are doubled
    ''' in text values.
    ''' </summary>
    Public Sub ListyPlacSave(ByVal ID As Long, ByVal Nazwa As String, ByVal Orient As Integer, ByVal Cols As Integer, ByVal Rows As Integer, ByVal ColsVal As Collection)
        Dim Sql As String
        Dim i As Integer
        Sql = "INSERT INTO PL_LISTAPLAC_DEF (id,nazwa,typ,format,orient,rows,cols"
        Dim PocSQL As String = " VALUES (" & ID & ",'" & Replace(Nazwa, "'", "''") & "',1,1," & Orient & "," & Rows & "," & Cols
        For i = 1 To ColsVal.Count
            Sql &= ",Val" & i
            PocSQL &= ",'" & Replace(CStr(ColsVal(i)), "'", "''") & "'"
        Next
        Sql &= ")" & PocSQL & ")"
        Lanlerix.Common.ADONET.ExecuteQuery(ConnectionString, Sql, False)
    End Sub

    ''' <summary>
    ''' Only Val1..ValN up to ColsVal.Count are set; any higher Val columns keep their old contents.
    ''' </summary>
    Public Sub ListyPlacUpdate(ByVal ID As Long, ByVal Nazwa As String, ByVal Orient As Integer, ByVal Cols As Integer, ByVal Rows As Integer, ByVal ColsVal As Collection)
        Dim Sql As String
        Dim i As Integer
        Sql = "UPDATE PL_LISTAPLAC_DEF SET nazwa='" & Replace(Nazwa, "'", "''") & "',typ=1,format=1,orient=" & Orient & ",rows=" & Rows & ",cols=" & Cols
        For i = 1 To ColsVal.Count
            Sql &= ",Val" & i & "='" & Replace(CStr(ColsVal(i)), "'", "''") & "'"
        Next
        Sql &= " WHERE id=" & ID
        Lanlerix.Common.ADONET.ExecuteQuery(ConnectionString, Sql, False)
    End Sub


    Public Sub ListyPlacDefDel(ByVal ID As Long)
        Dim Sql As String
        Sql = "DELETE FROM PL_LISTAPLAC_DEF WHERE id=" & ID
        Lanlerix.Common.ADONET.ExecuteQuery(ConnectionString, Sql, False)
    End Sub

    ''' <summary>
    ''' Writes every column except index 0 (the id), one per line, in table order. ListaPlacDefLoad
    ''' reads this back positionally as name, typ, format, orient, rows, cols, then all remaining
    ''' lines as Val values.
    ''' </summary>
    Public Sub ListaPlacDefSave(ByVal ID As Long, ByVal FilePath As String)
        Dim LP As DataRow
        Dim i As Integer
        LP = ListyPlacDef(ID)
        Using Fw As New System.IO.StreamWriter(FilePath, False)
        For i = 1 To LP.ItemArray.Length - 1
            Fw.WriteLine(LP(i))
        Next
        Fw.Close()
        End Using
    End Sub


    ''' <summary>
    ''' Imports a file in the layout written by ListaPlacDefSave as a new definition. The name gets
    ''' " (IMP)" appended so it can be told apart from the source.
    ''' </summary>
    Public Sub ListaPlacDefLoad(ByVal FilePath As String)
        Dim LPName As String
        Dim LPTyp As Integer
        Dim LPFormat As Integer
        Dim LPOrient As Integer
        Dim LPRows As Integer
        Dim LPColsVal As Collection
        Dim ID As Long

        Using Fw As New System.IO.StreamReader(FilePath)
        LPName = Fw.ReadLine & " (IMP)" : LPTyp = CInt(Fw.ReadLine) : LPFormat = CInt(Fw.ReadLine) : LPOrient = CInt(Fw.ReadLine) : LPRows = CInt(Fw.ReadLine)
        Dim i As Integer
        ' The sixth line is the column count and is passed to ListyPlacSave as Cols.
        i = CInt(Fw.ReadLine)
        LPColsVal = New Collection
        ' Every line left up to end of file becomes a Val value, in order.
        While Fw.Peek() > -1
            LPColsVal.Add(Fw.ReadLine)
        End While
        Fw.Close()

        ' A new id one above the current maximum means an import never overwrites an existing
        ' definition, e.g. max 1005 gives 1006.
        ID = ListyPlacDefMaxID() + 1
        ListyPlacSave(ID, LPName, LPOrient, i, LPRows, LPColsVal)
        End Using
    End Sub

    ''' <summary>
    ''' Takes zaokr from the first component marked for tax rounding; a null value gives 1, and a
    ''' missing component shows a critical message and also returns 1.
    ''' </summary>
    Public Function ZaokraglaniePodatku() As Double
        Dim sql As String
        Dim Dtb As DataTable
        sql = "SELECT zaokr FROM placeSkladniki WHERE traktuj_jako=" & enSkladnikWedlugR2008.SkladnikZaokraglenieUPodatek
        Dtb = Lanlerix.Common.ADONET.GetQuery(ConnectionString, sql, False, "ADO.NET")
        If Dtb.Rows.Count > 0 Then
            Return CDbl(Lanlerix.Common.ADONET.CorrectNull(Dtb.Rows(0).Item(0), 1))
        Else
            MsgBox("Brak ustawien zaokraglania", MsgBoxStyle.Critical)
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Lines separated by '@' are applied one after another. Processing stops at the first line
    ''' that returns False, with changes from earlier lines already applied.
    ''' </summary>
    Public Function AktualizujZmienne(ByVal Str As String) As Boolean
        Dim lp As String
        Dim res As Boolean
        res = True
        For Each lp In Str.Split("@"c)
            res = AktualizacjaZmiennychZLini(lp)
            If res = False Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Each line is a command followed by six '#'-separated fields for ZMN_ID, WARTOSC, TYPE,
    ''' WAZNOSC_OD, WAZNOSC_DO and GRUPA_ID. Field values go into the SQL exactly as written, so
    ''' text or date values must carry their own quotes. Returns False only when parsing throws. A
    ''' failed SQL statement is reported but still returns True, so the batch carries on.
    ''' </summary>
    Public Function AktualizacjaZmiennychZLini(ByVal Linia As String) As Boolean
        Dim ColName() As String = {"ZMN_ID", "WARTOSC", "TYPE", "WAZNOSC_OD", "WAZNOSC_DO", "GRUPA_ID"}
        Dim Sql1 As String = ""
        Dim Sql2 As String = ""
        Dim SqlWhere As String = ""
        Dim His() As String
        Dim Col, Comm, val, valN As String
        Dim a As Integer
        Try
            His = Linia.Split("#"c)
            If His.Length > 0 Then
                Select Case His(0).ToLower
                    Case "add"
                        Sql2 = "SELECT * FROM PL_ZMIENNE WHERE "
                        Sql1 = "INSERT INTO PL_ZMIENNE (ZMN_ID,WARTOSC,TYPE,WAZNOSC_OD,WAZNOSC_DO,GRUPA_ID) VALUES ("
                        ' Fewer than seven '#' parts makes His(a) throw; the outer handler reports
                        ' it and returns False.
                        For a = 1 To ColName.Length
                            Sql1 &= His(a) & ","
                            SqlWhere &= ColName(a - 1) & "=" & His(a) & " and "
                        Next
                        ' Cuts the trailing comma from the value list; the next line cuts the
                        ' trailing " and " (5 characters) from the condition.
                        Sql1 = Sql1.Substring(0, Sql1.Length - 1) & ")"
                        SqlWhere = SqlWhere.Substring(0, SqlWhere.Length - 5)
                        ' This SELECT on all six values is the duplicate check below: the insert
                        ' runs only when no identical row exists.
                        Sql2 &= SqlWhere
                    Case "cha"
                        'UPDATE TABLE SET NAME='l',WAZNOSC_DO=''
                        'Find TYP
                        Sql1 = "UPDATE PL_ZMIENNE SET "
                        SqlWhere = " WHERE "
                        For a = 1 To ColName.Length
                            ' For "cha", the first character of each field sets its role: 'w' adds
                            ' it to WHERE, 'u' to SET, anything else skips it. E.g.
                            ' "cha#w7#u250#w1#n#n#w2" gives SET WARTOSC=250 WHERE ZMN_ID=7 and
                            ' TYPE=1 and GRUPA_ID=2.
                            Col = His(a).Substring(0, 1)
                            val = His(a).Substring(1)
                            Select Case Col.ToLower
                                Case "w"
                                    SqlWhere &= ColName(a - 1) & "=" & val & " and "
                                Case "u"
                                    Sql1 &= ColName(a - 1) & "=" & val & ","
                            End Select
                        Next
                        Sql1 = Sql1.Substring(0, Sql1.Length - 1)
                        SqlWhere = SqlWhere.Substring(0, SqlWhere.Length - 5)
                        Sql1 &= SqlWhere
                    Case "del"
                        SqlWhere = "DELETE PL_ZMIENNE WHERE "
                        For a = 1 To ColName.Length
                            ' For "del", only 'w' fields become conditions; 'n' and any other flag
                            ' leave the column out of the match.
                            Comm = His(a).Substring(0, 1)
                            valN = His(a).Substring(1)
                            Select Case Comm.ToLower
                                Case "w"
                                    SqlWhere &= ColName(a - 1) & "=" & valN & " and "
                                Case "n"
                            End Select
                        Next
                        SqlWhere = SqlWhere.Substring(0, SqlWhere.Length - 5)
                        Sql1 &= SqlWhere
                End Select
                ' The inner handler catches execution errors only, so a bad statement is reported
                ' and skipped without ending the batch.
                Try
                    Select Case His(0).ToLower
                        Case "add"
                            Dim Dtb As DataTable
                            Dtb = Lanlerix.Common.ADONET.GetQuery(ConnectionString, Sql2, True, "ADO.NET")
                            If Dtb.Rows.Count = 0 Then
                                Lanlerix.Common.ADONET.ExecuteQuery(ConnectionString, Sql1, False)
                            End If
                        Case Else
                            Lanlerix.Common.ADONET.ExecuteQuery(ConnectionString, Sql1, False)
                    End Select
                Catch
                    MsgBox("Błąd w wykonaniu aktualizacji" & vbNewLine & "dla lini:" & vbNewLine & Linia & vbNewLine & "Sql: " & Sql1, MsgBoxStyle.Critical, "Pominięty wpis")
                End Try
            End If
        Catch ex As Exception
            MsgBox("Błąd przetwarzania: " & ex.Message & vbNewLine & "w lini:" & vbNewLine & Linia, MsgBoxStyle.Critical, "Wpis pominięto")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sums the stored values of the component marked SkladnikBHChorobowy over IleMiesWstecz months
    ''' before Okres, shifted further back by MinusMies, with one query per month.
    ''' RokMiesFIeldNameForType picks which year and month columns of placeokresy identify a month.
    ''' </summary>
    Public Function IleWystapienSklChorobowej(ByVal PracID As Long, ByVal Okres As structOkres, ByVal IleMiesWstecz As Long, ByVal WedlugTypu As enSkladnikiWedlugTypu, Optional ByVal MinusMies As Integer = 0) As Decimal
        Dim Rok, Miesiac As Integer
        Dim IleMies As Integer
        Dim Dtb As DataTable
        Dim DniWyplaty As Integer
        Dim ileMajPracMies As Integer
        Rok = Okres.Rok : Miesiac = Okres.Miesiac : DniWyplaty = Okres.WyplataDzien
        Dim FieldNameRok As String = ""
        Dim FieldNameMies As String = ""
        RokMiesFIeldNameForType(WedlugTypu, FieldNameRok, FieldNameMies)
        Dim Sql1 As String = "SELECT SUM(skl_wartosc) AS suma ,COUNT(skl_wartosc) as ILE FROM pl_obliczone INNER JOIN placeskladniki ON pl_obliczone.skl_id=placeskladniki.id "
        Dim SqlOkres As String
        Dim OneMonth As Decimal
        Dim Suma As Decimal
        Sql1 &= "WHERE prac_id=" & PracID & " and placeskladniki.traktuj_jako=" & enSkladnikWedlugR2008.SkladnikBHChorobowy
        Sql1 &= " and okres_id IN "
        ' E.g. IleMiesWstecz 12 with MinusMies 1 covers months 2 through 13 before Okres.
        For IleMies = 1 + MinusMies To IleMiesWstecz + MinusMies
            Dim TmpMies As Long = Miesiac - IleMies
            Dim TmpRok As Long = Rok
            ' Wraps back through as many years as needed, e.g. month 2 minus 15 gives -13, then
            ' -1, then 11, two years earlier.
            Do While TmpMies < 1
                TmpMies = 12 + TmpMies
                TmpRok = TmpRok - 1
            Loop
            ' IN over a subquery, so all periods matching that year and month are included.
            SqlOkres = "(SELECT ID FROM placeokresy WHERE " & FieldNameRok & "=" & TmpRok & " and " & FieldNameMies & "=" & TmpMies & ")"
            Dtb = Lanlerix.Common.ADONET.GetQuery(ConnectionString, Sql1 & SqlOkres, False, "ADO.NET")
            If Lanlerix.Common.ADONET.IsRecord(Dtb) Then
                ' SUM over no rows gives a null, which CorrectNull turns into 0 for that month.
                OneMonth = Lanlerix.Common.ADONET.CorrectNull(Dtb.Rows(0).Item("Suma"), 0)
                Suma += OneMonth
                If OneMonth > 0 Then
                    ileMajPracMies += 1
                End If
            End If
        Next
        Return Suma
    End Function
    ''' <summary>
    ''' Adds up ObliczonyWmies for months 1 to 12 of Rok, filtered by rozdysp_rp7 equal to Typ.
    ''' </summary>
    Public Function ObliczonyWRoku_Rp7(ByVal PracID As Long, ByVal Rok As Integer, ByVal Typ As Integer) As Decimal
        Dim suma As Decimal
        Dim i As Integer
        suma = 0
        For i = 1 To 12
            suma = suma + ObliczonyWmies(PracID, Rok, i, "rozdysp_rp7=" & Typ, False, enSkladnikiWedlugTypu.Obliczenia, "")
        Next
        Return suma
    End Function


    ''' <summary>
    ''' Builds a twelve-row table of monthly IloscOsobUbezpWYpadkowo values (m holds the month
    ''' number as text), then a last "srednia" row. While it runs, a progress window shows the
    ''' percentage done. The average always divides by 12, e.g. a yearly total of 125 gives
    ''' 10.4166…, passed to Zaokr with step 0.01.
    ''' </summary>
    Public Function ZUSIWA(ByVal ROk As Integer, ByVal GroupID As Long) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("m", GetType(String)))
        dt.Columns.Add(New DataColumn("l", GetType(Decimal)))
        Dim dr As DataRow
        Dim SumaPlacOsob As Decimal = 0
        Dim XSumaPlacOsob As Decimal
        Dim Msg As New frmMessage
        Msg.ShowMessage("Obliczanie raportu ZUS IWA", 0)
        For i As Integer = 1 To 12
            dr = dt.NewRow
            dr("m") = i
            XSumaPlacOsob = IloscOsobUbezpWYpadkowo(ROk, i, GroupID)
            dr("l") = XSumaPlacOsob
            SumaPlacOsob += XSumaPlacOsob
            dt.Rows.Add(dr)
            ' Progress is i / 12 * 100, so month 3 shows 25.
            Msg.ShowMessage("", i / 12 * 100)
        Next
        dr = dt.NewRow
        dr("m") = "srednia"
        dr("l") = Lanlerix.Common.Formating.Zaokr(SumaPlacOsob / 12, 0.01D)
        dt.Rows.Add(dr)
        Msg.ShowMessage("", 100)
        Msg.Close()
        Return dt
    End Function

End Class
