' Holds two helpers: one strips a number string down to digits and one decimal separator, and one
' deletes unreadable data files. Kontr_TextBox_Zahl changes the string and the caret index in
' place, which lets a text box handler write both back. Loesche_LeereDateien goes through every
' .hb file in Source\HBDaten, a path relative to the working directory, and deletes each file
' whose first string cannot be read.
Option Explicit On

Imports System.Globalization.CultureInfo
Imports System.Globalization
Imports System.IO.FileStream
Imports System.IO.BinaryReader
Imports System.IO.EndOfStreamException
Imports System.IO

Module mdlKontrollFunkt
    Public Sub Kontr_TextBox_Zahl(ByRef Eingabe As String, ByRef SelIndex As Integer)
        Dim i As Integer = 0
        Dim BoolKomma As Boolean = False
        Dim Nff As NumberFormatInfo = Nothing
        Dim ZeichenKette As String

        'Kommaseparator
        Nff = System.Globalization.NumberFormatInfo.CurrentInfo

        'Zahlenkontrolle
        If Eingabe <> "" Then
            ' The index moves only past kept characters; after Remove, the next character slides
            ' into position i.
            Do While i < Eingabe.Length
                ZeichenKette = Eingabe.Substring(i, 1)
                Select Case ZeichenKette
                    Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                        i = i + 1
                    ' The separator comes from the current culture, so on a comma culture
                    ' "1a2,3,4" becomes "12,34" and SelIndex drops by 2.
                    Case Nff.NumberDecimalSeparator
                        If BoolKomma = False Then
                            i = i + 1
                            BoolKomma = True
                        Else
                            Eingabe = Eingabe.Remove(i, 1)
                            ' The caret moves back one step for each removed character, wherever
                            ' it stood.
                            SelIndex -= 1
                        End If
                    Case Else
                        Eingabe = Eingabe.Remove(i, 1)
                        SelIndex -= 1
                End Select
            Loop
        End If
    End Sub
    Public Sub Loesche_LeereDateien()
        Dim Dateiname As String
        Dim Buffer As Object
        Dim Input As BinaryReader


        ' Dir with a pattern starts the search, and each later call to Dir() without arguments
        ' returns the next match, or "" when none are left.
        Dateiname = Dir("Source\HBDaten\*.hb")
        If Dateiname = "" Then Exit Sub
        'Schleife beginnen

        'Die erste Datei
        Buffer = New System.IO.FileStream("Source\HBDaten\" & Dateiname, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
        Input = New System.IO.BinaryReader(Buffer)
        Try
            ' The string is read only to test the file: a file too short for its length prefix,
            ' such as an empty one, raises EndOfStreamException.
            Input.ReadString()
        Catch ex As EndOfStreamException
            ' The reader is closed before Kill, because the open stream keeps the file in use.
            Input.Close()
            Kill("Source\HBDaten\" & Dateiname)
        Finally
            Input.Close()
        End Try

        Do
            ' Each file after the first is tested the same way until Dir runs out of names.
            Dateiname = Dir()
            If Dateiname = "" Then Exit Do

            'Gehe nächste Datei
            Buffer = New System.IO.FileStream("Source\HBDaten\" & Dateiname, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
            Input = New System.IO.BinaryReader(Buffer)
            Try
                Input.ReadString()
            Catch ex As EndOfStreamException
                Input.Close()
                Kill("Source\HBDaten\" & Dateiname)
            Finally
                Input.Close()
            End Try

        Loop


    End Sub
End Module
