<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class HauptfensterTests

    <Fact>
    Public Sub Start_ZeigtEurNullsummenUndSperrtDieVollversion()
        Using p As New Programm()
            p.Tu(Sub()
                     Dim h As frmHaushaltsbuch_31 = p.Haupt
                     Assert.Equal("Haushaltsbuch 3.1", h.Text)
                     Assert.Equal({"Datei", "Extras", "?"}, h.mnuMain.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text).ToArray())
                     For Each Waehr As Label In {h.lblEinWaehr, h.lblAusWaehr, h.lblGesWaehr1, h.lblGesWaehr3, h.lblTabEinWaehr1, h.lblTabAusVarWaehr2}
                         Assert.Equal("EUR", Waehr.Text)
                     Next
                     For Each Summe As Label In {h.lblTabEinSumme, h.lblTabAusFixSumme, h.lblTabAusVarSumme, h.lblGesEin, h.lblGesAus, h.lblGesUebersch}
                         Assert.Equal(Format(0, "0.00"), Summe.Text)
                     Next
                     Assert.Equal(Logo(h, 0), CType(h.picLogoHaupt.Image, Bitmap).GetPixel(9, 9))
                     Assert.False(h.mnuEinkListe.Enabled)
                     Assert.False(h.tabPunkteKonten.Enabled)
                 End Sub)
        End Using
    End Sub

    Friend Shared Function Logo(ByVal h As frmHaushaltsbuch_31, ByVal Index As Integer) As Color
        Return CType(h.ImgListLogo.Images(Index), Bitmap).GetPixel(9, 9)
    End Function

End Class
