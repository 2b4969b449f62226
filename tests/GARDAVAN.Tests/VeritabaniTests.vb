' The Globals and Utility functions the jobs rest on, on a database made from the schema.
Public Class VeritabaniTests

    ''' <summary>
    ''' parametreVer matches the parameter name regardless of case and returns "" when the firm has
    ''' no such row or the name is Nothing. parametreVarMi returns 1 or 0: firm 1's DT_DOSYA_DOC row
    ''' comes from the schema, while firm 2 has only the DT_DOSYA_GIDEN row inserted here.
    ''' </summary>
    <Fact>
    Public Sub LookupsGiveTheStoredValueOrEmpty()
        YeniVeritabani()
        Calistir("INSERT INTO Firma (FirmaRef, FirmaAd) VALUES (2, 'IKINCI')")
        Calistir("INSERT INTO FirmaParametre VALUES (2, 'DT_DOSYA_GIDEN', '/tmp/giden2')")
        Calistir("UPDATE FirmaParametre SET Deger = '/tmp/giden1' WHERE FirmaRef = 1 AND ParametreRef = 'DT_DOSYA_GIDEN'")
        Calistir("INSERT INTO Kullanicilar VALUES (2, 'veli', '', 'Veli Can', 1, 0)")

        Assert.Equal("/tmp/giden1", parametreVer(1, "DT_DOSYA_GIDEN"))
        Assert.Equal("/tmp/giden2", parametreVer(2, "dt_dosya_giden"))
        Assert.Equal("", parametreVer(2, "DT_DOSYA_DOC"))
        Assert.Equal("", parametreVer(1, Nothing))
        Assert.Equal(1, parametreVarMi(1, "DT_DOSYA_DOC"))
        Assert.Equal(0, parametreVarMi(2, "DT_DOSYA_DOC"))

        Assert.Equal("admin", kulAdVer(1))
        Assert.Equal("veli", kulAdVer(2))
        ' An unknown user ref gives an empty name, not an error.
        Assert.Equal("", kulAdVer(9))
    End Sub

    ' A line counts unless it is rejected (Onay 2) or deleted; a deleted line whose deletion was
    ' rejected (Silindi 1, Onay 2) still counts.
    <Fact>
    Public Sub OdemeAdetTutarGuncelleSumsTheLinesThatStand()
        YeniVeritabani()
        Calistir("INSERT INTO Odeme (OdemeRef, FirmaRef, Adet, Tutar) VALUES (10, 1, 0, 0), (11, 1, 7, 70)")
        Calistir("INSERT INTO OdemeDetay (OdemeDetayRef, OdemeRef, Tutar, Onay, Silindi) VALUES " &
                 "(1, 10, 100.25, 0, 0), (2, 10, 50, 1, 0), (3, 10, 999, 2, 0), (4, 10, 777, 0, 1), (5, 10, 10, 2, 1), (6, 11, 5, 0, 0)")
        odemeAdetTutarGuncelle(10)
        Assert.Equal(3L, Deger("SELECT Adet FROM Odeme WHERE OdemeRef = 10"))
        Assert.Equal(160.25, CDbl(Deger("SELECT Tutar FROM Odeme WHERE OdemeRef = 10")))
        ' Tutar must be written as a REAL, not as text or an integer.
        Assert.Equal("real", Deger("SELECT typeof(Tutar) FROM Odeme WHERE OdemeRef = 10"))
        ' Updating payment 10 leaves payment 11's stale count of 7 alone.
        Assert.Equal(7L, Deger("SELECT Adet FROM Odeme WHERE OdemeRef = 11"))

        ' A payment whose lines are all gone ends at zero.
        Calistir("UPDATE OdemeDetay SET Silindi = 1 WHERE OdemeRef = 11")
        odemeAdetTutarGuncelle(11)
        Assert.Equal(0L, Deger("SELECT Adet FROM Odeme WHERE OdemeRef = 11"))
        Assert.Equal(0.0, CDbl(Deger("SELECT Tutar FROM Odeme WHERE OdemeRef = 11")))
        ' Neither update raised a message box.
        Assert.Empty(Mesajlar)
    End Sub

    ''' <summary>
    ''' SonnumVer raises one table's counter and returns the new value: Odeme goes 41 → 42 → 43.
    ''' Satici's first number is 1. Kullanicilar keeps the schema's 1, so other tables' counters are
    ''' not touched.
    ''' </summary>
    <Fact>
    Public Sub SonnumVerAdvancesEachTablesOwnNumber()
        YeniVeritabani()
        Calistir("UPDATE Sonnum SET SonNo = 41 WHERE TabloAd = 'Odeme'")
        Assert.Equal(42L, Utility.SonnumVer("Odeme"))
        Assert.Equal(43L, Utility.SonnumVer("Odeme"))
        Assert.Equal(1L, Utility.SonnumVer("Satici"))
        Assert.Equal(43L, Deger("SELECT SonNo FROM Sonnum WHERE TabloAd = 'Odeme'"))
        Assert.Equal(1L, Deger("SELECT SonNo FROM Sonnum WHERE TabloAd = 'Satici'"))
        Assert.Equal(1L, Deger("SELECT SonNo FROM Sonnum WHERE TabloAd = 'Kullanicilar'"))
    End Sub
End Class
