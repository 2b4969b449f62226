' Payment list, payment entry, payment line query, supplier search from the payment screens.
Public Class OdemeTests
    Implements IDisposable

    ' Every screen a test opened is closed after it.
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each fm As Form In Application.OpenForms.Cast(Of Form).ToList() : fm.Close() : Next
        Application.DoEvents()
    End Sub

    ' A fresh database, the start's bank/branch caches (built once a run, as the start does) and three
    ' suppliers, each with one active account at bank 46.
    Private Sub Hazirla()
        ' Every test starts here, so row numbers such as OdemeRef 1 and the Sonnum counters
        ' asserted later start from the same point in each test.
        YeniVeritabani()
        ADovizRef = 0 ' firm DEMO's currency, as the login sets it
        ' Both builders run only while BankaListe is empty, so the first test of a run fills the
        ' caches and later tests reuse them without rebuilding.
        If BankaListe.Count = 0 Then BankaListeOlustur() : BankaSubeListeOlustur()
        ' The codes share the prefix "S", while "S1", "S2" and "S3" each match one code only. A
        ' lookup of "S1" fills the line directly, and "S" matches all three, which opens the
        ' search window. OdemeTipi '99' and '01' come back later as the first column of the line's
        ' approval columns.
        Calistir("INSERT INTO Satici (SaticiRef, SaticiCode, Unvan, OdemeTipi, Aciklama, SaticiGrupRef, Onay, Silindi) VALUES" &
                 " (1, 'S100', 'Alfa Ltd', '99', 'Alfa fatura', 0, 0, 0), (2, 'S200', 'Beta AŞ', '01', '', 0, 0, 0)," &
                 " (3, 'S300', 'Gama Beta', '02', '', 0, 0, 0)")
        ' Each supplier has its own account number and branch code, so a saved line's Hesap and
        ' SubeKod show which account was taken. For example, S2 gives 2222222 at branch 102.
        Calistir("INSERT INTO SaticiHesap (SaticiHspRef, SaticiRef, BankaKod, SubeKod, HesapTip, HesapNo, Hesap, DovizRef, Onay, Silindi) VALUES" &
                 " (1, 1, 46, 101, 0, '1111111', '1111111', 0, 0, 0), (2, 2, 46, 102, 0, '2222222', '2222222', 0, 0, 0)," &
                 " (3, 3, 46, 201, 0, '3333333', '3333333', 0, 0, 0)")
    End Sub

    Private Shared Sub Enter(ByVal f As Object, ByVal olay As String)
        ' The Enter key is what sets off the code and title lookups in the tests below.
        Cagir(f, olay, Nothing, New KeyEventArgs(Keys.Enter))
    End Sub

    Private Shared Sub Tikla(ByVal f As Object, ByVal olay As String)
        ' EventArgs.Empty is passed as a button click would pass it.
        Cagir(f, olay, Nothing, EventArgs.Empty)
    End Sub

    ' The report folder DT_DOSYA_DOC, set as frmParametre would.
    Private Shared Function RaporKlasoru() As String
        Dim klasor As String = Path.Combine(Path.GetTempPath(), "gardavan_doc")
        Directory.CreateDirectory(klasor)
        ' The folder goes into firm 1's parameter row. The print tests then build the expected
        ' report path from the returned value plus Liste.rpt.
        Calistir("UPDATE FirmaParametre SET Deger = '" & klasor & "' WHERE FirmaRef = 1 AND ParametreRef = 'DT_DOSYA_DOC'")
        Return klasor
    End Function

    ' A new package form dated on a weekday (the entry refuses weekend dates).
    Private Shared Function YeniOdeme() As frmOdemeGiris
        Dim f As frmOdemeGiris = Ac(Of frmOdemeGiris)()
        ' This date is a Monday. EntryRefusesIncompleteLinesAndPackages later moves it to a
        ' Saturday to get the weekend refusal.
        f.dtOdemeTarih.Value = New Date(2026, 12, 14)
        Return f
    End Function

    Private Shared Sub SatirEkle(ByVal f As frmOdemeGiris, ByVal kod As String, ByVal tutar As Double)
        ' The code is set and Enter is pressed so the lookup fills the supplier and its account
        ' before the amount is typed and the line is added.
        f.txtSaticiCode.Text = kod
        Enter(f, "txtSaticiCode_KeyDown")
        TutarYaz(f.txtTutarDetay, tutar)
        Tikla(f, "btnEkle_Click")
    End Sub

    ' The amount typed key by key over the selected box (its KeyPress handler runs), e.g. "250.5".
    Private Shared Sub TutarYaz(ByVal kutu As TextBox, ByVal tutar As Double)
        ' The box is focused and its whole text selected before the keys arrive, so the KeyPress
        ' handler sees the state a user's typing would start from.
        kutu.Focus()
        kutu.SelectAll()
        ' "0.##" drops trailing zeros and keeps at most two decimals. So 1000 is sent as "1000"
        ' and 400.5 as "400.5".
        For Each c As Char In tutar.ToString("0.##")
            ' Each character goes through OnKeyPress as its own KeyPressEventArgs, so the KeyPress
            ' handlers run once per key.
            Cagir(kutu, "OnKeyPress", New KeyPressEventArgs(c))
        Next
    End Sub

    ' A saved package of the given lines (code, amount, code, amount, ...).
    Private Shared Sub PaketKaydet(ByVal ParamArray satirlar() As Object)
        Dim g As frmOdemeGiris = YeniOdeme()
        ' The arguments are read in pairs: code at k, amount at k + 1. An even count is expected.
        For k As Integer = 0 To satirlar.Length - 1 Step 2 : SatirEkle(g, satirlar(k), satirlar(k + 1)) : Next
        Tikla(g, "btnKaydet_Click")
        ' The saved form is closed, so any frmOdemeGiris still in Application.OpenForms afterwards
        ' was opened by the test itself.
        g.Close()
    End Sub

    ' The supplier search window opens modally: islem runs on it once it shows, then it is closed.
    Private WithEvents DiyalogSaat As Timer
    ''' <summary>
    ''' This holds the action until the first tick finds a visible search window.
    ''' </summary>
    Private DiyalogIslem As Action(Of frmSaticiAra)
    Private Sub AraPenceresinde(ByVal islem As Action(Of frmSaticiAra))
        DiyalogIslem = islem
        ' A new timer is made for each use and polls every 100 ms until the window appears.
        DiyalogSaat = New Timer With {.Interval = 100}
        DiyalogSaat.Start()
    End Sub
    Private Sub DiyalogSaat_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles DiyalogSaat.Tick
        ' Only visible windows count, and the list is copied, because closing a window changes
        ' Application.OpenForms.
        For Each a As frmSaticiAra In Application.OpenForms.OfType(Of frmSaticiAra).Where(Function(x) x.Visible).ToList()
            ' The timer is stopped before the action runs, so the action runs once even if the
            ' window stays open past another tick.
            DiyalogSaat.Stop()
            DiyalogIslem(a)
            ' A double-click hand-over may already have closed the window. Otherwise it is closed
            ' here so the modal call returns and the test goes on.
            If a.Visible Then a.Close()
        Next
    End Sub

    <Fact>
    Public Sub J7_PaymentEntryAddsUpdatesDeletesLinesAndSavesThePackage()
        Hazirla()
        Dim f As frmOdemeGiris = YeniOdeme()
        ' "S1" matches only S100, so this line is filled without the search window.
        SatirEkle(f, "S1", 1000)
        ' A title search by part of the title: the one supplier it counts is the one filled in.
        f.txtUnvan.Text = "lfa"
        ' The code box is emptied, so the S100 asserted next can only have come from the title
        ' lookup. "lfa" appears only in "Alfa Ltd".
        f.txtSaticiCode.Text = ""
        Enter(f, "txtUnvan_KeyDown")
        Assert.Equal("S100|Alfa Ltd", f.txtSaticiCode.Text & "|" & f.txtUnvan.Text)
        SatirEkle(f, "S2", 250.5)
        Tikla(f, "btnKaydet_Click")
        ' Adet counts the 2 lines and Tutar sums them: 1000 + 250.5 = 1250.5. Onay is 0 because no
        ' OnayKural rows exist in this test.
        Assert.Equal("2|1250.5|0|0", Deger("SELECT Adet||'|'||Tutar||'|'||Onay||'|'||Silindi FROM Odeme WHERE OdemeRef = 1"))
        Assert.Equal("1|1|1000|1111111|46|101;2|2|250.5|2222222|46|102",
                     Deger("SELECT group_concat(OdemeDetayRef||'|'||SaticiRef||'|'||Tutar||'|'||Hesap||'|'||BankaKod||'|'||SubeKod, ';') FROM OdemeDetay"))
        ' The counters hold the last numbers handed out: 1 package and 2 lines.
        Assert.Equal("1|2", Deger("SELECT group_concat(SonNo, '|') FROM Sonnum WHERE TabloAd IN ('Odeme', 'OdemeDetay')"))
        ' With no approval rule inserted, the request rows exist but are all closed with Onay 0.
        Assert.Equal(3L, Deger("SELECT COUNT(*) FROM OnayHareket WHERE Tip = 0 AND Kapali = 1 AND Onay = 0"))

        ' The reloaded package: change the first line's amount, delete the second, save.
        f.lvOdemeDetay.Items(0).Selected = True
        ' Selecting a line loads it into the line boxes, so btnEkle changes that line instead of
        ' adding a third.
        f.txtTutarDetay.Text = "1500"
        Tikla(f, "btnEkle_Click")
        f.lvOdemeDetay.Items(1).Selected = True
        Tikla(f, "btnSilDetay_Click")
        Tikla(f, "btnKaydet_Click")
        ' Adet 1 and Tutar 1500 show the deleted line no longer counts and the changed line counts
        ' at its new amount.
        Assert.Equal("1|1500", Deger("SELECT Adet||'|'||Tutar FROM Odeme WHERE OdemeRef = 1"))
        ' The deleted line's row stays in OdemeDetay with Silindi 1.
        Assert.Equal("1500|0;250.5|1", Deger("SELECT group_concat(Tutar||'|'||Silindi, ';') FROM OdemeDetay"))
        Assert.Equal("1,2", Deger("SELECT group_concat(LogIslemRef) FROM Odeme_Log"))
        ' The line log is read in UKod order. The second save adds two entries after the two from
        ' the first.
        Assert.Equal("1,1,2,3", Deger("SELECT group_concat(LogIslemRef) FROM (SELECT LogIslemRef FROM OdemeDetay_Log ORDER BY UKod)"))

        ' Print: the report stand-in shows Liste.rpt from DT_DOSYA_DOC with its formulas.
        Dim klasor As String = RaporKlasoru()
        ' The preceding RaporKlasoru call fixes the folder, so the expected report path is known
        ' before printing.
        Tikla(f, "btnListe_Click")
        ' Last picks the newest window with this title. Its first text box shows the report file
        ' and the formulas set for it.
        Assert.Equal({"Report: " & klasor & "\Liste.rpt", "Formulas(2) = TalimatUnvan='DEMO A.Ş.'", "Formulas(5) = SubeAdHesap='1234567-MERKEZ'"},
                     Application.OpenForms.Cast(Of Form).Last(Function(x) x.Text = "Ödeme Listesi").Controls.OfType(Of TextBox).First().Lines)
        ' OdemeRpt holds the ref of the printed package, 1.
        Assert.Equal(1L, Deger("SELECT OdemeRef FROM OdemeRpt"))

        ' "Gönder" opens the instruction screen for the saved package.
        Cagir(f, "lblGonder_LinkClicked", Nothing, Nothing)
        ' The newest frmGonder was given the saved package's ref.
        Assert.Equal("1", CStr(Application.OpenForms.OfType(Of frmGonder).Last().pOdemeRef))

        ' Copy makes a new package of the live lines; delete cancels it.
        Tikla(f, "btnKopyala_Click")
        Tikla(f, "btnKaydet_Click")
        Assert.Equal("2|1|1500", Deger("SELECT OdemeRef||'|'||Adet||'|'||Tutar FROM Odeme WHERE OdemeRef = 2"))
        ' btnSil cancels the form's current package, which is now the copy. Package 1 keeps
        ' Silindi 0.
        Tikla(f, "btnSil_Click")
        Assert.Equal("0|1", Deger("SELECT group_concat(Silindi, '|') FROM (SELECT Silindi FROM Odeme ORDER BY OdemeRef)"))
        Assert.Equal(3L, Deger("SELECT LogIslemRef FROM Odeme_Log WHERE OdemeRef = 2 ORDER BY UKod DESC LIMIT 1"))
    End Sub

    <Fact>
    Public Sub J18_QuickEntryAndSearchWindowFillThePaymentEntry()
        Hazirla()
        Dim f As frmOdemeGiris = YeniOdeme()
        ' Quick entry (frmSaticiAra mode 3): pick a supplier, give an amount, add; twice.
        Dim adet As Integer
        ' The timer is armed before btnEkleHizli_Click because the search window opens modally
        ' inside that click.
        AraPenceresinde(Sub(a)
                            adet = a.lvSatici.Items.Count
                            ' Items(2) is picked before Items(0), which is why the entry lists
                            ' S300 ahead of S100.
                            a.lvSatici.Items(2).Selected = True
                            TutarYaz(a.txtTutarDetay, 300)
                            Tikla(a, "btnEkle_Click")
                            a.lvSatici.Items(0).Selected = True
                            TutarYaz(a.txtTutarDetay, 400.5)
                            Tikla(a, "btnEkle_Click")
                        End Sub)
        Tikla(f, "btnEkleHizli_Click")
        Assert.Equal(3, adet)
        Assert.Equal("2", f.lblAdet.Text)
        ' SubItems(9) holds the account number and SubItems(7) the branch name of each added line.
        Assert.Equal("S300|3333333|KIZILAY;S100|1111111|MERKEZ", String.Join(";", f.lvOdemeDetay.Items.Cast(Of ListViewItem).Select(
                     Function(i) i.Text & "|" & i.SubItems(9).Text & "|" & i.SubItems(7).Text)))
        ' A code that matches several suppliers opens the search window; a double-click hands one over.
        AraPenceresinde(Sub(a)
                            ' Items(1) is S200, as the assertion on the filled boxes shows.
                            a.lvSatici.Items(1).Selected = True
                            Tikla(a, "lvSatici_DoubleClick")
                        End Sub)
        ' "S" is a prefix of all three codes, so Enter opens the search window armed just above.
        f.txtSaticiCode.Text = "S"
        Enter(f, "txtSaticiCode_KeyDown")
        ' The Tag carries the chosen supplier's SaticiRef, 2.
        Assert.Equal("S200|Beta AŞ|2", f.txtSaticiCode.Text & "|" & f.txtUnvan.Text & "|" & CStr(f.txtSaticiCode.Tag))
        Tikla(f, "btnKaydet_Click")
        ' S200 was only filled into the boxes, never added. So the saved lines are suppliers 3 and
        ' 1, and the total is 300 + 400.5 = 700.5.
        Assert.Equal("3,1|1|700.5", Deger("SELECT group_concat(SaticiRef) || '|' || OdemeRef || '|' || (SELECT Tutar FROM Odeme) FROM OdemeDetay"))
    End Sub

    <Fact>
    Public Sub J6_PaymentListFiltersOpensCopiesCancelsAndPrints()
        Hazirla()
        PaketKaydet("S1", 100, "S3", 200)
        PaketKaydet("S2", 100, "S3", 200)
        Dim l As frmOdemeler = Ac(Of frmOdemeler)()
        ' The newest package is listed first.
        Assert.Equal({"2", "1"}, l.lvOdeme.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ' The amount column shows 100 + 200. Group separators are removed before comparing, so the
        ' check does not depend on them.
        Assert.Equal("300.00", l.lvOdeme.Items(0).SubItems(3).Text.Replace(",", ""))
        ' Checking the box turns on the upper date bound. The day before the Monday entry date
        ' leaves nothing.
        l.dtOdemeTarih2.Checked = True
        l.dtOdemeTarih2.Value = New Date(2026, 12, 11)
        Tikla(l, "btnAra_Click")
        Assert.Equal(0, l.lvOdeme.Items.Count)
        l.dtOdemeTarih2.Value = New Date(2026, 12, 14)
        ' With the bound moved to the entry date and the ref filter set to 1, only package 1 is
        ' left.
        l.txtOdemeRef.Text = "1"
        Tikla(l, "btnAra_Click")
        Assert.Equal(1, l.lvOdeme.Items.Count)
        l.lvOdeme.Items(0).Selected = True
        Tikla(l, "btnDetay_Click")
        Tikla(l, "btnKopyala_Click")
        Tikla(l, "btnYeni_Click")
        ' Reversed, the newest forms come first. btnYeni gave an empty form with no ref.
        ' btnKopyala gave an unsaved copy of the 2 lines. btnDetay gave package 1 itself.
        Assert.Equal({"/0", "/2", "1/2"}, Application.OpenForms.OfType(Of frmOdemeGiris).Reverse().Take(3).Select(
                     Function(g) g.txtOdemeRef.Text & "/" & g.lvOdemeDetay.Items.Count))
        Dim klasor As String = RaporKlasoru()
        l.lvOdeme.Items(0).Selected = True
        Tikla(l, "btnListe_Click")
        Assert.Equal(1L, Deger("SELECT OdemeRef FROM OdemeRpt"))
        ' The title is matched with EndsWith, so any text before "Ödeme Listesi" in this window's
        ' title is allowed.
        Assert.Contains("Report: " & klasor & "\Liste.rpt", Application.OpenForms.Cast(Of Form).Last(
                        Function(x) x.Text.EndsWith("Ödeme Listesi")).Controls.OfType(Of TextBox).First().Lines)
        Tikla(l, "btnSil_Click")
        ' Cancelling package 1 removes it from the list, which is still filtered to ref 1.
        Assert.Equal(0, l.lvOdeme.Items.Count)
        Assert.Equal("1|0", Deger("SELECT Silindi||'|'||Onay FROM Odeme WHERE OdemeRef = 1"))
        ' Log entries of package 1 after its first save are read in UKod order.
        Assert.Equal("9,3", Deger("SELECT group_concat(LogIslemRef) FROM (SELECT LogIslemRef FROM Odeme_Log WHERE OdemeRef = 1 AND LogIslemRef > 1 ORDER BY UKod)"))
    End Sub

    <Fact>
    Public Sub J8_PaymentLineQueryFindsLinesAndOpensTheirPackage()
        Hazirla()
        PaketKaydet("S1", 100, "S3", 200)
        Dim d As frmOdemeDetaylar = Ac(Of frmOdemeDetaylar)()
        ' No filter is set, so both lines of the one package are found.
        Tikla(d, "btnAra_Click")
        Assert.Equal(2, d.lvOdeme.Items.Count)
        ' A code that matches several suppliers opens the search window (mode 4) on the query screen.
        d.txtSaticiCode.Text = "S"
        Dim adet As Integer
        AraPenceresinde(Sub(a)
                            adet = a.lvSatici.Items.Count
                            ' The item is picked by the code column instead of by position, so the
                            ' order of the list in the search window does not matter.
                            a.lvSatici.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = "S300").Selected = True
                            Tikla(a, "lvSatici_DoubleClick")
                        End Sub)
        ' Enter opens the mode 4 search window, which the timer armed above works on.
        Enter(d, "txtSaticiCode_KeyDown")
        Assert.Equal(3, adet)
        Assert.Equal("S300|Gama Beta", d.txtSaticiCode.Text & "|" & d.txtUnvan.Text)
        Tikla(d, "btnAra_Click")
        Dim s As ListViewItem.ListViewSubItemCollection = d.lvOdeme.Items(0).SubItems
        Assert.Equal("1|2|S300|200.00|WELVETO|KIZILAY", String.Join("|", {0, 1, 3, 5, 6, 7}.Select(Function(k) s(k).Text)))
        d.lvOdeme.Items(0).Selected = True
        Tikla(d, "btnDetay_Click")
        Dim o As frmOdemeGiris = Application.OpenForms.OfType(Of frmOdemeGiris).Last()
        ' btnDetay opens the line's package with that line loaded into the line boxes.
        Assert.Equal("1|2|S300", o.txtOdemeRef.Text & "|" & o.txtOdemeDetayRef.Text & "|" & o.txtSaticiCode.Text)
    End Sub

    <Fact>
    Public Sub EntryRefusesIncompleteLinesAndPackages()
        Hazirla()
        Dim f As frmOdemeGiris = YeniOdeme()
        ' The first click has no supplier code.
        Tikla(f, "btnEkle_Click")
        f.txtSaticiCode.Text = "S1"
        Enter(f, "txtSaticiCode_KeyDown")
        ' After the code is filled, an empty amount gives the second refusal.
        f.txtTutarDetay.Text = ""
        Tikla(f, "btnEkle_Click")
        f.txtTutarDetay.Text = "50"
        ' With no account selected, the line is refused a third time.
        f.cbHesaplar.SelectedIndex = -1
        Tikla(f, "btnEkle_Click")
        ' The save has no lines, and the send is tried before any save.
        Tikla(f, "btnKaydet_Click")
        Cagir(f, "lblGonder_LinkClicked", Nothing, Nothing)
        Dim bekle As String() = {"Lütfen Satıcı Kodunu giriniz!", "Lütfen Tutar giriniz", "Lütfen Hesap Seçiniz!", "Hiç Ödeme girmediniz", "Lütfen önce Ödemeyi Kaydediniz!"}
        ' Each captured message maps to the first expected text it contains, and unmatched ones
        ' are dropped. Distinct keeps first appearances, so the five texts must appear in exactly
        ' this order.
        Assert.Equal(bekle, Mesajlar.Select(Function(m) bekle.FirstOrDefault(Function(b) m.Contains(b))).Where(Function(b) b IsNot Nothing).Distinct())
        Assert.Equal(0, f.lvOdemeDetay.Items.Count)
        ' This date is a Saturday. The line is still added, but the save is refused.
        f.dtOdemeTarih.Value = New Date(2026, 12, 12)
        SatirEkle(f, "S1", 50)
        Mesajlar.Clear()
        Tikla(f, "btnKaydet_Click")
        Assert.Contains(Mesajlar, Function(m) m.Contains("Haftasonu tarihli Ödeme giremezsiniz"))
        Assert.Equal(0L, Deger("SELECT COUNT(*) FROM Odeme"))
    End Sub

    <Fact>
    Public Sub ApprovalRulesLeavePendingRowsAndShowInTheLineList()
        Hazirla()
        ' Lines of 1000 or more and every deletion of a saved line need one approval; packages too.
        Calistir("INSERT INTO OnayKural VALUES (1, 3, 1, 1000, 1), (1, 3, 2, 0, 1), (1, 2, 1, 1000, 1)")
        Dim f As frmOdemeGiris = YeniOdeme()
        SatirEkle(f, "S1", 1500)
        SatirEkle(f, "S2", 100)
        Tikla(f, "btnKaydet_Click")
        ' The 1500 line reaches the 1000 limit and waits (Onay 1). The 100 line does not.
        Assert.Equal("1|1;0|2", Deger("SELECT group_concat(Onay||'|'||OdemeDetayRef, ';') FROM OdemeDetay"))
        ' The package total of 1600 reaches its 1000 limit as well.
        Assert.Equal(1L, Deger("SELECT Onay FROM Odeme"))
        Assert.Equal("2|1|1|1;3|1|1|1", Deger("SELECT group_concat(OnayAlanRef||'|'||KayitRef||'|'||OnaySvyIst||'|'||Onay, ';') FROM OnayHareket WHERE Tip = 0 AND Kapali = 0"))
        Mesajlar.Clear()
        Cagir(f, "lblGonder_LinkClicked", Nothing, Nothing)
        Assert.Contains(Mesajlar, Function(m) m.Contains("Bu ödeme Onay bekliyor"))

        ' Deleting a saved line waits for approval: the line stays, marked in its own columns (12-15),
        ' whether it is deleted through the check boxes or on its own.
        Dim sutunlar = Function(k As Integer) String.Join("|", Enumerable.Range(10, 6).Select(Function(c) f.lvOdemeDetay.Items(k).SubItems(c).Text))
        ' Line index 1, the 100 line, is deleted through its check box.
        f.lvOdemeDetay.Items(1).Checked = True
        Tikla(f, "btnSeciliSil_Click")
        Assert.Equal("01|Kira|1|Evet|Onay Bekliyor|1. Onay Bekliyor", sutunlar(1))
        f.lvOdemeDetay.Items(0).Selected = True
        Tikla(f, "btnSilDetay_Click")
        Assert.Equal("99|Hvl/Eft|1|Evet|Onay Bekliyor|1. Onay Bekliyor", sutunlar(0))
        Tikla(f, "btnKaydet_Click")
        ' After saving, both lines carry Silindi 1 with Onay 1, so the deletions are recorded but
        ' pending.
        Assert.Equal("1|1;1|1", Deger("SELECT group_concat(Silindi||'|'||Onay, ';') FROM OdemeDetay"))
        ' Each deletion opened its own request under operation 2.
        Assert.Equal(2L, Deger("SELECT COUNT(*) FROM OnayHareket WHERE OnayAlanRef = 3 AND OnayIslemRef = 2 AND Tip = 0 AND Kapali = 0 AND Onay = 1"))
    End Sub
End Class
