Imports System.Threading

''' <summary>
''' Starts the program as a user does: a fresh copy of the shipped Source folder as the working
''' directory, and frmHaushaltsbuch_31.Main on its own UI thread. The test thread plays the user:
''' it acts on the windows through Invoke and answers the modal windows the program opens.
''' </summary>
Friend NotInheritable Class Programm
    Implements IDisposable

    Public ReadOnly Ordner As String
    ''' <summary>Exceptions that reached the message loop (Application.ThreadException).</summary>
    Public ReadOnly Fehler As New List(Of Exception)
    Private ReadOnly AltesVerzeichnis As String = Environment.CurrentDirectory
    Private UiThread As Thread
    Private Bereit As Boolean
    ''' <summary>Actions queued by Beginne that have not returned yet (their modal windows are open).</summary>
    Private Laufend As Integer

    ''' <param name="Vorher">Runs in the fresh working directory before the program starts, e.g.
    ''' to write the files that the program reads at its start.</param>
    Public Sub New(Optional ByVal Vorher As Action(Of Programm) = Nothing)
        Ordner = IO.Path.Combine(IO.Path.GetTempPath(), "hb31_" & Guid.NewGuid().ToString("N"))
        Kopiere(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Source"), IO.Path.Combine(Ordner, "Source"))
        IO.Directory.CreateDirectory(IO.Path.Combine(Ordner, "Source", "HBDaten"))
        Environment.CurrentDirectory = Ordner
        ' Kat_ReadIn keeps the arrays when there is no file, so a fresh folder starts without the
        ' categories of an earlier test.
        KategEin = Nothing : KategAusFix = Nothing : KategAusVar = Nothing
        If Vorher IsNot Nothing Then Vorher(Me)
        Starte()
    End Sub

    Public ReadOnly Property Haupt As frmHaushaltsbuch_31
        Get
            Return FormHaupt
        End Get
    End Property

    ''' <summary>
    ''' Runs Main; returns once its message loop is idle, that is after Load, or while a window
    ''' that Load opened waits for an answer.
    ''' </summary>
    Public Sub Starte()
        FormHaupt = Nothing
        Bereit = False
        UiThread = New Thread(Sub()
                                  ' Once each, also when the program is started again.
                                  RemoveHandler Application.ThreadException, AddressOf Merke
                                  RemoveHandler Application.Idle, AddressOf Leerlauf
                                  AddHandler Application.ThreadException, AddressOf Merke
                                  AddHandler Application.Idle, AddressOf Leerlauf
                                  frmHaushaltsbuch_31.Main()
                              End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.Start()
        Warte(Function() Bereit)
    End Sub

    ''' <summary>Closes the main window (Datei > Beenden) and waits for Main to return.</summary>
    Public Sub Beende()
        Fertig()
        Tu(Sub() FormHaupt.mnuBeenden.PerformClick())
        Assert.True(UiThread.Join(20000), "Main did not return")
        ' The process would end here: its finalizers close what the program left open.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub


    Public Sub Tu(ByVal Aktion As Action)
        FormHaupt.Invoke(Aktion)
    End Sub

    Public Function Hole(Of T)(ByVal Wert As Func(Of T)) As T
        Return CType(FormHaupt.Invoke(Wert), T)
    End Function

    ''' <summary>For actions that open a modal window: queued, not waited for.</summary>
    Public Sub Beginne(ByVal Aktion As Action)
        Interlocked.Increment(Laufend)
        FormHaupt.BeginInvoke(New Action(Sub()
                                             Try
                                                 Aktion()
                                             Finally
                                                 Interlocked.Decrement(Laufend)
                                             End Try
                                         End Sub))
    End Sub

    ''' <summary>Waits until a window that fits is open and returns it.</summary>
    Public Function Fenster(ByVal Passt As Func(Of Form, Boolean)) As Form
        Dim Gefunden As Form = Nothing
        Warte(Function()
                  Gefunden = Hole(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso Passt(f)))
                  Return Gefunden IsNot Nothing
              End Function)
        Return Gefunden
    End Function

    Public Function Fenster(Of T As Form)() As T
        Return CType(Fenster(Function(f) TypeOf f Is T), T)
    End Function

    ''' <summary>Answers the next message box and returns its caption.</summary>
    Public Function Meldung(ByVal Antwort As DialogResult) As String
        Dim Box As Form = Fenster(Function(f) f.GetType().Name = "MessageBoxForm")
        Dim Titel As String = Hole(Function() Box.Text)
        Tu(Sub() Box.DialogResult = Antwort)
        Warte(Function() Not Hole(Function() Box.Visible))
        Return Titel
    End Function

    ''' <summary>
    ''' Unlocks the full version behind its check: Extras > Vollversion anmelden opens frmAnmeldung,
    ''' the test itself sets the flag there, and the program's own follow-up (write the settings,
    ''' run Load again) does the rest.
    ''' </summary>
    Public Sub Vollversion()
        Beginne(Sub() FormHaupt.mnuKaufen.PerformClick())
        Dim Anmeldung As Form = Fenster(Of frmAnmeldung)()
        Tu(Sub()
               StandardEinstellungen.Vollversion = True
               Anmeldung.Close()
           End Sub)
        Warte(Function() Hole(Function() FormHaupt.mnuEinkListe.Enabled))
    End Sub

    ''' <summary>A key typed into a control, as its KeyPress handlers see it (UI thread).</summary>
    Public Shared Sub Taste(ByVal Ziel As Control, ByVal Zeichen As Char)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Ziel, {New KeyPressEventArgs(Zeichen)})
    End Sub

    ''' <summary>Types text at the end of a text box, one character at a time (UI thread).</summary>
    Public Shared Sub Tippe(ByVal Ziel As TextBox, ByVal Text As String)
        For Each Zeichen As Char In Text
            Ziel.SelectionStart = Ziel.TextLength
            Ziel.SelectedText = Zeichen
        Next
    End Sub

    ''' <summary>
    ''' Types text into the edit field of a combo box (UI thread): under Mono a key typed there drops
    ''' the selected item without an event, then the text follows.
    ''' </summary>
    Public Shared Sub Tippe(ByVal Ziel As ComboBox, ByVal Text As String)
        Taste(CType(GetType(ComboBox).GetField("textbox_ctrl", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Ziel), Control), Text(0))
        Ziel.Text = Text
    End Sub

    ''' <summary>A mouse click on a row of a grid (UI thread).</summary>
    Public Shared Sub Klick(ByVal Grid As DataGrid, ByVal Zeile As Integer, ByVal Maustaste As MouseButtons, Optional ByVal Spalte As Integer = 0)
        Dim Zelle As Rectangle = Grid.GetCellBounds(Zeile, Spalte)
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, {New MouseEventArgs(Maustaste, 1, Zelle.X + 2, Zelle.Y + 2, 0)})
    End Sub

    ''' <summary>A category as the options dialog makes it: the subcategories end with "break".</summary>
    Public Shared Function Kategorie(ByVal Name As String, ByVal Standardwert As Single, ByVal ParamArray Unterkategorien() As String) As Kateg
        Dim k As Kateg
        k.Name = Name
        k.UnterKateg = Unterkategorien.Concat({"break"}).ToArray()
        ReDim k.DefWert(UBound(k.UnterKateg))
        k.DefWert(0) = Standardwert
        Return k
    End Function

    ''' <summary>A month file in the program's format: category, subcategory, date, amount, currency.</summary>
    Public Sub Monatsdatei(ByVal Name As String, ByVal ParamArray Zeilen()() As String)
        Using bw As New IO.BinaryWriter(IO.File.Create(Datei(IO.Path.Combine("HBDaten", Name))))
            For Each Zeile As String() In Zeilen
                For Each Feld As String In Zeile
                    bw.Write(Feld)
                Next
            Next
        End Using
    End Sub

    Public Function Datei(ByVal Name As String) As String
        Return IO.Path.Combine(Ordner, "Source", Name)
    End Function

    ''' <summary>Waits until the actions queued by Beginne have returned.</summary>
    Public Sub Fertig()
        Warte(Function() Laufend = 0)
    End Sub

    Public Sub Warte(ByVal Bedingung As Func(Of Boolean))
        Dim Ende As Date = Now.AddSeconds(20)
        Do Until Bedingung()
            If Now > Ende Then Throw New TimeoutException("waited in vain")
            Thread.Sleep(50)
        Loop
    End Sub

    Private Sub Leerlauf(ByVal sender As Object, ByVal e As EventArgs)
        If Thread.CurrentThread Is UiThread Then Bereit = True
    End Sub

    Private Sub Merke(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        Fehler.Add(e.Exception)
    End Sub

    Private Shared Sub Kopiere(ByVal Von As String, ByVal Nach As String)
        IO.Directory.CreateDirectory(Nach)
        For Each Datei As String In IO.Directory.GetFiles(Von)
            IO.File.Copy(Datei, IO.Path.Combine(Nach, IO.Path.GetFileName(Datei)))
        Next
        For Each Unterordner As String In IO.Directory.GetDirectories(Von)
            Kopiere(Unterordner, IO.Path.Combine(Nach, IO.Path.GetFileName(Unterordner)))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If UiThread.IsAlive AndAlso FormHaupt IsNot Nothing Then
                ' Modal windows first, and their handlers must return, before the main window closes.
                For Each Offen As Form In Hole(Function() Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot FormHaupt).Reverse().ToList())
                    Tu(Sub() Offen.Close())
                Next
                Fertig()
                Tu(Sub() FormHaupt.Close())
            End If
        Finally
            If Not UiThread.Join(20000) Then UiThread.Abort()
        End Try

        RemoveHandler Application.ThreadException, AddressOf Merke
        RemoveHandler Application.Idle, AddressOf Leerlauf
        Environment.CurrentDirectory = AltesVerzeichnis
        IO.Directory.Delete(Ordner, True)
        Assert.Empty(Fehler)
    End Sub
End Class
