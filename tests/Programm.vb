Imports System.Threading

''' <summary>
''' Starts the program as a user does: a fresh copy of the shipped Source folder as the working
''' directory, and frmHaushaltsbuch_31.Main on its own UI thread. The test thread plays the user:
''' it acts on the windows through Invoke and answers the modal windows the program opens.
''' </summary>
Public NotInheritable Class Programm
    Implements IDisposable

    Public ReadOnly Ordner As String
    ''' <summary>Exceptions that reached the message loop (Application.ThreadException).</summary>
    Public ReadOnly Fehler As New List(Of Exception)
    Private ReadOnly AltesVerzeichnis As String = Environment.CurrentDirectory
    Private UiThread As Thread

    Public Sub New()
        Ordner = IO.Path.Combine(IO.Path.GetTempPath(), "hb31_" & Guid.NewGuid().ToString("N"))
        Kopiere(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Source"), IO.Path.Combine(Ordner, "Source"))
        IO.Directory.CreateDirectory(IO.Path.Combine(Ordner, "Source", "HBDaten"))
        Environment.CurrentDirectory = Ordner
        ' Kat_ReadIn keeps the arrays when there is no file, so a fresh folder starts without the
        ' categories of an earlier test.
        KategEin = Nothing : KategAusFix = Nothing : KategAusVar = Nothing
        Starte()
    End Sub

    Public ReadOnly Property Haupt As frmHaushaltsbuch_31
        Get
            Return FormHaupt
        End Get
    End Property

    ''' <summary>Runs Main; returns once the main window has loaded.</summary>
    Public Sub Starte()
        FormHaupt = Nothing
        UiThread = New Thread(Sub()
                                  AddHandler Application.ThreadException, AddressOf Merke
                                  frmHaushaltsbuch_31.Main()
                              End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.Start()
        Warte(Function() FormHaupt IsNot Nothing AndAlso FormHaupt.IsHandleCreated)
        Tu(Sub() Application.DoEvents())
    End Sub

    ''' <summary>Closes the main window (Datei > Beenden) and waits for Main to return.</summary>
    Public Sub Beende()
        Tu(Sub() FormHaupt.mnuBeenden.PerformClick())
        Assert.True(UiThread.Join(20000), "Main did not return")
    End Sub

    Public Sub Tu(ByVal Aktion As Action)
        FormHaupt.Invoke(Aktion)
    End Sub

    Public Function Hole(Of T)(ByVal Wert As Func(Of T)) As T
        Return CType(FormHaupt.Invoke(Wert), T)
    End Function

    ''' <summary>For actions that open a modal window: queued, not waited for.</summary>
    Public Sub Beginne(ByVal Aktion As Action)
        FormHaupt.BeginInvoke(Aktion)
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

    Public Function Datei(ByVal Name As String) As String
        Return IO.Path.Combine(Ordner, "Source", Name)
    End Function

    Public Sub Warte(ByVal Bedingung As Func(Of Boolean))
        Dim Ende As Date = Now.AddSeconds(20)
        Do Until Bedingung()
            If Now > Ende Then Throw New TimeoutException("waited in vain")
            Thread.Sleep(50)
        Loop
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
        If UiThread.IsAlive Then
            For Each Offen As Form In Hole(Function() Application.OpenForms.Cast(Of Form)().Reverse().ToList())
                Tu(Sub() Offen.Close())
            Next
            UiThread.Join(20000)
        End If
        RemoveHandler Application.ThreadException, AddressOf Merke
        Environment.CurrentDirectory = AltesVerzeichnis
        IO.Directory.Delete(Ordner, True)
        Assert.Empty(Fehler)
    End Sub
End Class
