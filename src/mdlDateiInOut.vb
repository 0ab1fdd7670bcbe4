''' <summary>
''' Holds the household-book program's shared state: category lists, currencies, general and chart
''' settings, twelve period totals and four DataTables with their views. It loads and saves that
''' state with BinaryReader and BinaryWriter. Each *_ReadIn routine rebuilds its module-level data
''' from a file, and the matching *_Write routine truncates that file and writes the fields back in
''' the same order. Almost every value is stored as a length-prefixed string and turned back into
''' Single, Date or Boolean by implicit conversion on read. Monthly and yearly file names come from
''' the shared Datum, so Datum must be set before those routines run, and it must not change between
''' a read and its write.
''' </summary>
Module mdlDateiInOut

    ''' <summary>
    ''' A category whose UnterKateg and DefWert arrays run in parallel: index j of one belongs to
    ''' index j of the other, and DefWert must be at least as long as UnterKateg for Kat_Write.
    ''' </summary>
    Public Structure Kateg
        Public Name As String
        Public UnterKateg() As String
        Public DefWert() As Single
    End Structure

    ''' <summary>
    ''' Each array is filled by Kat_ReadIn through ByRef and saved by Kat_Write; it stays Nothing
    ''' until a file has been read.
    ''' </summary>
    Public KategEin() As Kateg
    Public KategAusFix() As Kateg
    Public KategAusVar() As Kateg

    Public Structure Waehr
        Public Name As String
        Public Faktor As Single
        Public Datum As DateTime
    End Structure

    Public Structure StEinst
        Public StWaehrung As Waehr
        Public KategDefWerte As Boolean
        Public Vollversion As Boolean
    End Structure
    ''' <summary>
    ''' Index 0 is always the built-in EUR entry that Waehr_ReadIn creates and Waehr_Write skips;
    ''' entries from 1 upward come from the file.
    ''' </summary>
    Public Waehrung() As Waehr
    Public StandardEinstellungen As StEinst

    Public Structure GrfkStEinst
        Public HintergrundFarbe As Color
        Public SaeulenFarbe_1 As Color
        Public SaeulenFarbe_2 As Color
        Public SaeulenFarbe_3 As Color
        Public WerteAnzeigen As Boolean
    End Structure
    Public GrafikStandardEinstellungen As GrfkStEinst

    Public Structure Uebers
        Public SummeEin As Single
        Public SummeAusFix As Single
        Public SummeAusVar As Single
        Public Waehrung As String
    End Structure

    ''' <summary>
    ''' Twelve entries, index 0 to 11, loaded and saved together as the Uebers_&lt;year&gt; file.
    ''' </summary>
    Public JahresUebersicht(11) As Uebers
    ''' <summary>
    ''' Year and month of this date pick the E_, AF_, AV_ and Uebers_ files, and the month is not
    ''' zero-padded: a date in March 2024 gives "E_2024_3.hb".
    ''' </summary>
    Public Datum As Date

    Public SummeEinnahmen As Single
    Public SummeAusgabenFix As Single
    Public SummeAusgabenVar As Single

    ''' <summary>
    ''' The ReadIn routines replace these objects with new instances, so any grid or variable still
    ''' holding an earlier table or view keeps showing the old data.
    ''' </summary>
    Public TabelleEinnahmen As New DataTable("Einnahmen")
    Public TabelleAusgabenFix As New DataTable("AusgabenFix")
    Public TabelleAusgabenVar As New DataTable("AusgabenVar")
    Public TabellePunkteKonten As New DataTable("PunkteKonten")
    Public ViewTabEinnahmen As DataView
    Public ViewTabAusgabenFix As DataView
    Public ViewTabAusgabenVar As DataView
    Public ViewTabPunkteKonten As DataView

    Public EinkListe As String

    Public FormHaupt As frmHaushaltsbuch_31
    Public FormTaschenrechner As frmTaschenrechner
    Public FormWaerhrungsrechner As frmWaehrRechner

#Region "Einleseroutinen"

#Region "DatenInOut liest Kategorien"
    ''' <summary>
    ''' Format per category: the name, then pairs of (default value, subcategory) until a
    ''' subcategory named "break". For example "Auto","0","Benzin","0","break" gives UnterKateg
    ''' {"Benzin","break"} and DefWert {0,0}.
    ''' </summary>
    Public Sub Kat_ReadIn(ByRef Kat() As Kateg, ByVal Path As String)

        ' Dir returns an empty string for a missing file, and the caller's array is then left
        ' exactly as it was.
        If Dir(Path) = "" Then Exit Sub

        Dim fs As New IO.FileStream(Path, IO.FileMode.Open, IO.FileAccess.Read)
        Dim br As New IO.BinaryReader(fs)
        Dim i, j As Integer

        Try
            i = 0
            ' PeekChar returns -1 at the end of the stream, so an empty file leaves Kat unchanged.
            Do Until br.PeekChar = -1
                Dim str As String = br.ReadString
                ' ReDim Preserve grows the caller's array by one entry per category. A longer
                ' array from an earlier call keeps its surplus entries beyond the last one read.
                ReDim Preserve Kat(i)
                Kat(i).Name = str

                j = 0
                Do
                    ReDim Preserve Kat(i).UnterKateg(j)
                    ReDim Preserve Kat(i).DefWert(j)
                    ' The stored text becomes a Single by implicit conversion, which uses the
                    ' current culture's decimal separator.
                    Kat(i).DefWert(j) = br.ReadString
                    str = br.ReadString
                    Kat(i).UnterKateg(j) = str
                    ' The "break" terminator is kept as the last array element, which lets
                    ' Kat_Write reproduce it without extra logic.
                    If str = "break" Then
                        Exit Do
                    Else
                        j += 1
                    End If
                Loop
                i += 1
            Loop
        Catch ex As IO.EndOfStreamException
            Exit Sub
        Finally
            br.Close()
        End Try

    End Sub
#End Region

#Region "DatenInOut liest Einstellungen"
    ''' <summary>
    ''' Each record holds three strings: name, factor and date. OpenOrCreate creates an empty file
    ''' when none exists, which leaves only the EUR entry.
    ''' </summary>
    Public Sub Waehr_ReadIn(ByVal Path As String)

        Dim fs As New IO.FileStream(Path, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        Dim br As New IO.BinaryReader(fs)
        Dim i As Integer

        ' The whole currency list is reset on every call, so currencies added in memory but not
        ' written are lost.
        ReDim Waehrung(0)
        Waehrung(0).Name = "EUR" '  Standard Waehrung!
        Waehrung(0).Faktor = 1
        Waehrung(0).Datum = Today

        Try
            i = 1
            ' Records are appended from index 1 because index 0 is reserved for EUR.
            Do Until br.PeekChar = -1
                ReDim Preserve Waehrung(i)
                Waehrung(i).Name = br.ReadString()
                Waehrung(i).Faktor = br.ReadString()
                Waehrung(i).Datum = br.ReadString()
                i += 1
            Loop
        Catch ex As IO.EndOfStreamException
            Exit Sub
        Finally
            br.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads five strings in the order StEinst_Write writes them. Any failure, including the
    ''' end-of-stream error on a newly created empty file, replaces all five fields with defaults,
    ''' even those already read.
    ''' </summary>
    Public Sub StEinst_ReadIn(ByVal Path As String)
        Dim fs As New IO.FileStream(Path, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        Dim br As New IO.BinaryReader(fs)

        Try
            StandardEinstellungen.StWaehrung.Name = br.ReadString
            StandardEinstellungen.StWaehrung.Faktor = br.ReadString
            StandardEinstellungen.StWaehrung.Datum = br.ReadString
            ' The Boolean settings are stored as the text "True" or "False" and converted back
            ' implicitly.
            StandardEinstellungen.KategDefWerte = br.ReadString
            StandardEinstellungen.Vollversion = br.ReadString

        Catch ex As Exception
            StandardEinstellungen.StWaehrung.Name = "EUR"
            StandardEinstellungen.StWaehrung.Faktor = 1
            StandardEinstellungen.StWaehrung.Datum = Today.Date
            StandardEinstellungen.KategDefWerte = True
            StandardEinstellungen.Vollversion = False
        Finally
            br.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Four colours are stored as HTML colour strings, followed by one native Boolean. An empty or
    ''' malformed file falls back to gray, red, blue, green and showing values.
    ''' </summary>
    Public Sub GrfkStEinst_ReadIn(ByVal Path As String)
        Dim fs As New IO.FileStream(Path, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        Dim br As New IO.BinaryReader(fs)

        Try
            GrafikStandardEinstellungen.HintergrundFarbe = ColorTranslator.FromHtml(br.ReadString)
            GrafikStandardEinstellungen.SaeulenFarbe_1 = ColorTranslator.FromHtml(br.ReadString)
            GrafikStandardEinstellungen.SaeulenFarbe_2 = ColorTranslator.FromHtml(br.ReadString)
            GrafikStandardEinstellungen.SaeulenFarbe_3 = ColorTranslator.FromHtml(br.ReadString)
            GrafikStandardEinstellungen.WerteAnzeigen = br.ReadBoolean

        Catch ex As Exception
            GrafikStandardEinstellungen.HintergrundFarbe = Color.Gray
            GrafikStandardEinstellungen.SaeulenFarbe_1 = Color.Red
            GrafikStandardEinstellungen.SaeulenFarbe_2 = Color.Blue
            GrafikStandardEinstellungen.SaeulenFarbe_3 = Color.Green
            GrafikStandardEinstellungen.WerteAnzeigen = True
        Finally
            br.Close()
        End Try
    End Sub

#End Region

#Region "Einleseroutinen Einnahmen-/Ausgabenlisten"

    ''' <summary>
    ''' The file must exist, and LoadFile expects the rich-text format that EinkListe_Write saves.
    ''' </summary>
    Public Sub EinkListe_Read(ByRef TextBox As RichTextBox)
        Dim FileName As String = "Source\Einkaufsliste.txt"
        TextBox.LoadFile(FileName)
    End Sub

    ''' <summary>
    ''' Loads the income, fixed-expense and variable-expense lists for the month in Datum. Each
    ''' record has five strings: category, subcategory, date, amount and currency. Columns added
    ''' without a type are String columns.
    ''' </summary>
    Public Sub EinnahmenAusgaben_ReadIn()

#Region "Reading Entry of Data"
        ' New tables and views are created on every call, so rows from the previously loaded month
        ' never mix in.
        TabelleEinnahmen = New DataTable("Einnahmen")
        ViewTabEinnahmen = New DataView(TabelleEinnahmen)
        TabelleEinnahmen.Columns.Add("Kategorie")
        TabelleEinnahmen.Columns.Add("Unterkategorie")
        TabelleEinnahmen.Columns.Add("Datum")
        TabelleEinnahmen.Columns.Add("Betrag")
        TabelleEinnahmen.Columns.Add("Waehrung")

        Dim fs As System.IO.FileStream
        Dim br As System.IO.BinaryReader
        Dim Row As DataRow
        Dim Path As String

        Path = "Source\HBDaten\" & "E_" & CType(Datum.Year, String) & "_" & CType(Datum.Month, String) & ".hb"
        ' A missing month file is created empty and gives an empty table.
        fs = New IO.FileStream(Path, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)

        br = New IO.BinaryReader(fs)
        Try
            Do Until br.PeekChar = -1
                Row = TabelleEinnahmen.NewRow()
                Row("Kategorie") = br.ReadString()
                Row("Unterkategorie") = br.ReadString()
                Row("Datum") = CDate(br.ReadString())
                ' The amount is normalised to two decimals, e.g. a stored 12.5 becomes 12.50,
                ' shown with the current culture's separator.
                Row("Betrag") = Format(CType(br.ReadString(), System.Single), "0.00")
                Row("Waehrung") = br.ReadString()
                TabelleEinnahmen.Rows.Add(Row)
            Loop
        Catch ex As System.IO.EndOfStreamException
        Finally
            br.Close()
        End Try

        TabelleAusgabenFix = New DataTable("AusgabenFix")
        ViewTabAusgabenFix = New DataView(TabelleAusgabenFix)
        TabelleAusgabenFix.Columns.Add("Kategorie")
        TabelleAusgabenFix.Columns.Add("Unterkategorie")
        TabelleAusgabenFix.Columns.Add("Datum")
        TabelleAusgabenFix.Columns.Add("Betrag")
        TabelleAusgabenFix.Columns.Add("Waehrung")

        Path = "Source\HBDaten\" & "AF_" & CType(Datum.Year, String) & "_" & CType(Datum.Month, String) & ".hb"
        fs = New IO.FileStream(Path, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)

        br = New IO.BinaryReader(fs)
        Try
            Do Until br.PeekChar = -1
                Row = TabelleAusgabenFix.NewRow()
                Row("Kategorie") = br.ReadString()
                Row("Unterkategorie") = br.ReadString()
                Row("Datum") = CDate(br.ReadString())
                Row("Betrag") = Format(CType(br.ReadString(), System.Single), "0.00")
                Row("Waehrung") = br.ReadString()
                TabelleAusgabenFix.Rows.Add(Row)
            Loop
        Catch ex As System.IO.EndOfStreamException
        Finally
            br.Close()
        End Try

        TabelleAusgabenVar = New DataTable("AusgabenVar")
        ViewTabAusgabenVar = New DataView(TabelleAusgabenVar)
        TabelleAusgabenVar.Columns.Add("Kategorie")
        TabelleAusgabenVar.Columns.Add("Unterkategorie")
        TabelleAusgabenVar.Columns.Add("Datum")
        TabelleAusgabenVar.Columns.Add("Betrag")
        TabelleAusgabenVar.Columns.Add("Waehrung")

        Path = "Source\HBDaten\" & "AV_" & CType(Datum.Year, String) & "_" & CType(Datum.Month, String) & ".hb"
        fs = New IO.FileStream(Path, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)

        br = New IO.BinaryReader(fs)
        Try
            Do Until br.PeekChar = -1
                Row = TabelleAusgabenVar.NewRow()
                Row("Kategorie") = br.ReadString()
                Row("Unterkategorie") = br.ReadString()
                Row("Datum") = CDate(br.ReadString())
                Row("Betrag") = Format(CType(br.ReadString(), System.Single), "0.00")
                Row("Waehrung") = br.ReadString()
                TabelleAusgabenVar.Rows.Add(Row)
            Loop
        Catch ex As System.IO.EndOfStreamException
        Finally
            br.Close()
        End Try
#End Region

    End Sub

    ''' <summary>
    ''' Loads the single undated PK.hb file, with four strings per record: name, points, date and
    ''' link.
    ''' </summary>
    Public Sub PunkteKonten_ReadIn()

        TabellePunkteKonten = New DataTable("PunkteKonten")
        ViewTabPunkteKonten = New DataView(TabellePunkteKonten)
        TabellePunkteKonten.Columns.Add("Name")
        TabellePunkteKonten.Columns.Add("Punkte")
        TabellePunkteKonten.Columns.Add("Datum")
        TabellePunkteKonten.Columns.Add("Link")

        Dim fs As System.IO.FileStream
        Dim br As System.IO.BinaryReader
        Dim Row As DataRow
        Dim Path As String

        Path = "Source\HBDaten\PK.hb"
        fs = New IO.FileStream(Path, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)

        br = New IO.BinaryReader(fs)
        Try
            Do Until br.PeekChar = -1
                Row = TabellePunkteKonten.NewRow()
                Row("Name") = br.ReadString()
                Row("Punkte") = CType(br.ReadString(), System.Single)
                Row("Datum") = CDate(br.ReadString())
                Row("Link") = br.ReadString()
                TabellePunkteKonten.Rows.Add(Row)
            Loop
        Catch ex As System.IO.EndOfStreamException
        Finally
            br.Close()
        End Try


    End Sub

#End Region

#Region "Einlesen Jahresumsaetze"
    ''' <summary>
    ''' Reads exactly twelve records of three sums and a currency each. If the file has fewer, which
    ''' includes a newly created empty one, all twelve entries are reset to zero, even those already
    ''' read.
    ''' </summary>
    Public Sub JahresUebersicht_ReadIn()

        Dim fs As System.IO.FileStream
        Dim br As System.IO.BinaryReader
        Dim i As Integer
        Dim Path As String
        Path = "Source\HBDaten\" & "Uebers_" & CType(Datum.Year, String) & ".hb"

        fs = New IO.FileStream(Path, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        br = New IO.BinaryReader(fs)

        Try
            i = 0
            Do
                JahresUebersicht(i).SummeEin = br.ReadString()
                JahresUebersicht(i).SummeAusFix = br.ReadString()
                JahresUebersicht(i).SummeAusVar = br.ReadString()
                JahresUebersicht(i).Waehrung = br.ReadString()
                i = i + 1
            Loop Until i > 11
        Catch ex As System.IO.EndOfStreamException
            i = 0
            Do
                JahresUebersicht(i).SummeEin = 0
                JahresUebersicht(i).SummeAusFix = 0
                JahresUebersicht(i).SummeAusVar = 0
                ' Uses the standard currency, so StEinst_ReadIn should have run first; otherwise
                ' this name is still Nothing.
                JahresUebersicht(i).Waehrung = StandardEinstellungen.StWaehrung.Name
                i = i + 1
            Loop Until i > 11
        Finally
            br.Close()
        End Try

    End Sub

#End Region

#Region "DatenInOut schreibt Kategorien"
    ''' <summary>
    ''' Writes the format that Kat_ReadIn expects. Every UnterKateg array must end with a "break"
    ''' element, or the next category name would be read back as a default value.
    ''' </summary>
    Public Sub Kat_Write(ByVal Kat() As Kateg, ByVal Path As String)
        Dim fs As New IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.Write)
        Dim bw As New IO.BinaryWriter(fs)
        Dim j, i As Integer

        ' FileMode.Create has already truncated the file, so Nothing leaves an empty file that
        ' Kat_ReadIn reads as no categories.
        If IsNothing(Kat) Then bw.Close() : Exit Sub
        For j = 0 To UBound(Kat)
            bw.Write(Kat(j).Name)
            For i = 0 To UBound(Kat(j).UnterKateg)
                ' DefWert is written as text, mirroring the string read in Kat_ReadIn.
                bw.Write(CType(Kat(j).DefWert(i), String))
                bw.Write(Kat(j).UnterKateg(i))
            Next
        Next
        bw.Close()
    End Sub
#End Region

#Region "Schreiberoutine WährungInOut"
    ''' <summary>
    ''' Writes currencies from index 1 on, because the reader recreates EUR at index 0 itself.
    ''' </summary>
    Public Sub Waehr_Write(ByVal Path As String)

        Dim fs As New IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.Write)
        Dim bw As New IO.BinaryWriter(fs)
        Dim i As Integer

        ' With only EUR present, the file is left empty.
        If UBound(Waehrung) > 0 Then
            For i = 1 To UBound(Waehrung)
                bw.Write(Waehrung(i).Name)
                bw.Write(CType(Waehrung(i).Faktor, String))
                ' Only the date part is stored, so any time of day is lost on reload.
                bw.Write(CType(Waehrung(i).Datum.Date, String))
            Next
        End If
        bw.Close()

    End Sub

    ''' <summary>
    ''' Field order must match StEinst_ReadIn exactly, since the reader has no field markers.
    ''' </summary>
    Public Sub StEinst_Write(ByVal Path As String)

        Dim fs As New IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.Write)
        Dim bw As New IO.BinaryWriter(fs)

        bw.Write(StandardEinstellungen.StWaehrung.Name)
        bw.Write(CType(StandardEinstellungen.StWaehrung.Faktor, String))
        bw.Write(CType(StandardEinstellungen.StWaehrung.Datum, String))
        bw.Write(CType(StandardEinstellungen.KategDefWerte, String))
        bw.Write(CType(StandardEinstellungen.Vollversion, String))

        bw.Close()


    End Sub

    Public Sub GrfkStEinst_Write(ByVal Path As String)

        Dim fs As New IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.Write)
        Dim bw As New IO.BinaryWriter(fs)

        ' ToHtml produces either a colour name or a #RRGGBB string, and FromHtml in
        ' GrfkStEinst_ReadIn accepts both.
        bw.Write(ColorTranslator.ToHtml(GrafikStandardEinstellungen.HintergrundFarbe))
        bw.Write(ColorTranslator.ToHtml(GrafikStandardEinstellungen.SaeulenFarbe_1))
        bw.Write(ColorTranslator.ToHtml(GrafikStandardEinstellungen.SaeulenFarbe_2))
        bw.Write(ColorTranslator.ToHtml(GrafikStandardEinstellungen.SaeulenFarbe_3))
        ' The only field written as a native Boolean, matching ReadBoolean in the reader.
        bw.Write(GrafikStandardEinstellungen.WerteAnzeigen)

        bw.Close()


    End Sub
#End Region

#Region "Schreiberoutine Einnahmen-/Ausgabenlisten"
    ''' <summary>
    ''' Rich-text format is required because EinkListe_Read loads the file with the default
    ''' rich-text LoadFile.
    ''' </summary>
    Public Sub EinkListe_Write(ByVal TextBox As RichTextBox)
        Dim FileName As String = "Source\Einkaufsliste.txt"
        TextBox.SaveFile(FileName, RichTextBoxStreamType.RichText)
    End Sub
    ''' <summary>
    ''' Saves the three tables to the files of the month in Datum, in the field order
    ''' EinnahmenAusgaben_ReadIn expects. If Datum changed after loading, the rows land in another
    ''' month's files and overwrite them.
    ''' </summary>
    Public Sub EinnahmenAusgaben_Write()

#Region "Schreiben der Datenbank"
        Dim Path As String
        Dim fs As System.IO.FileStream
        Dim bw As System.IO.BinaryWriter
        Dim i As Integer
        Path = "Source\HBDaten\" & "E_" & CType(Datum.Year, String) & "_" & CType(Datum.Month, String) & ".hb"
        fs = New IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.Write)

        bw = New IO.BinaryWriter(fs)
        ' An empty table still truncates its file, and the reader then yields no rows.
        If TabelleEinnahmen.Rows.Count > 0 Then
            For i = 0 To TabelleEinnahmen.Rows.Count - 1
                bw.Write(TabelleEinnahmen.Rows.Item(i).Item("Kategorie"))
                bw.Write(TabelleEinnahmen.Rows.Item(i).Item("Unterkategorie"))
                ' Date and amount are stored as text and parsed back with CDate and CType on the
                ' next read.
                bw.Write(CType(TabelleEinnahmen.Rows.Item(i).Item("Datum"), String))
                bw.Write(CType(TabelleEinnahmen.Rows.Item(i).Item("Betrag"), String))
                bw.Write(TabelleEinnahmen.Rows.Item(i).Item("Waehrung"))
            Next
        End If
        bw.Close()
        Path = "Source\HBDaten\" & "AF_" & CType(Datum.Year, String) & "_" & CType(Datum.Month, String) & ".hb"
        fs = New IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.Write)

        bw = New IO.BinaryWriter(fs)
        If TabelleAusgabenFix.Rows.Count > 0 Then
            For i = 0 To TabelleAusgabenFix.Rows.Count - 1
                bw.Write(TabelleAusgabenFix.Rows.Item(i).Item("Kategorie"))
                bw.Write(TabelleAusgabenFix.Rows.Item(i).Item("Unterkategorie"))
                bw.Write(CType(TabelleAusgabenFix.Rows.Item(i).Item("Datum"), String))
                bw.Write(CType(TabelleAusgabenFix.Rows.Item(i).Item("Betrag"), String))
                bw.Write(TabelleAusgabenFix.Rows.Item(i).Item("Waehrung"))
            Next
        End If
        bw.Close()
        Path = "Source\HBDaten\" & "AV_" & CType(Datum.Year, String) & "_" & CType(Datum.Month, String) & ".hb"
        fs = New IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.Write)

        bw = New IO.BinaryWriter(fs)
        If TabelleAusgabenVar.Rows.Count > 0 Then
            For i = 0 To TabelleAusgabenVar.Rows.Count - 1
                bw.Write(TabelleAusgabenVar.Rows.Item(i).Item("Kategorie"))
                bw.Write(TabelleAusgabenVar.Rows.Item(i).Item("Unterkategorie"))
                bw.Write(CType(TabelleAusgabenVar.Rows.Item(i).Item("Datum"), String))
                bw.Write(CType(TabelleAusgabenVar.Rows.Item(i).Item("Betrag"), String))
                bw.Write(TabelleAusgabenVar.Rows.Item(i).Item("Waehrung"))
            Next
        End If
        bw.Close()
#End Region

    End Sub

    ''' <summary>
    ''' Overwrites PK.hb with all point-account rows in the order PunkteKonten_ReadIn reads them.
    ''' </summary>
    Public Sub PunkteKonten_Write()
        Dim Path As String
        Dim fs As System.IO.FileStream
        Dim bw As System.IO.BinaryWriter
        Dim i As Integer
        Path = "Source\HBDaten\PK.hb"
        fs = New IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.Write)

        bw = New IO.BinaryWriter(fs)
        If TabellePunkteKonten.Rows.Count > 0 Then
            For i = 0 To TabellePunkteKonten.Rows.Count - 1
                bw.Write(TabellePunkteKonten.Rows.Item(i).Item("Name"))
                bw.Write(CType(TabellePunkteKonten.Rows.Item(i).Item("Punkte"), String))
                bw.Write(CType(TabellePunkteKonten.Rows.Item(i).Item("Datum"), String))
                ' Link is written as a string, which is the form PunkteKonten_ReadIn reads it back
                ' in.
                bw.Write(CType(TabellePunkteKonten.Rows.Item(i).Item("Link"), String))
            Next
        End If
        bw.Close()

    End Sub
#End Region

#Region "Schreibroutine Jahresumsaetze"

    ''' <summary>
    ''' Writes the twelve entries only when the sum of all thirty-six figures is non-zero.
    ''' </summary>
    Public Sub JahresUebersicht_Write()
        Dim Summe As Single = 0
        Dim Path As String
        Dim fs As System.IO.FileStream
        Dim bw As System.IO.BinaryWriter
        Dim i As Integer
        Path = "Source\HBDaten\" & "Uebers_" & CType(Datum.Year, String) & ".hb"
        fs = New IO.FileStream(Path, IO.FileMode.Create, IO.FileAccess.Write)
        bw = New IO.BinaryWriter(fs)

        For i = 0 To 11
            Summe = Summe + JahresUebersicht(i).SummeEin + JahresUebersicht(i).SummeAusFix + JahresUebersicht(i).SummeAusVar
        Next

        ' A zero sum, e.g. a year with only zeros, leaves the truncated file empty.
        ' JahresUebersicht_ReadIn then rebuilds it as zeros in the standard currency.
        If Summe = 0 Then
            bw.Close()
        Else
            For i = 0 To 11
                bw.Write(CType(JahresUebersicht(i).SummeEin, String))
                bw.Write(CType(JahresUebersicht(i).SummeAusFix, String))
                bw.Write(CType(JahresUebersicht(i).SummeAusVar, String))
                bw.Write(JahresUebersicht(i).Waehrung)
            Next
            bw.Close()
        End If

    End Sub

#End Region

#End Region

End Module
