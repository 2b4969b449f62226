' Fills the company combo box and builds two grouped approval lists, one for suppliers and one for
' supplier accounts, from approval data loaded for the user in AKulRef. ds_Yarat loads four
' user-filtered tables into the form's datasets dsStc, dsHsp, dsOdm and dsDty. It has to run
' before lvSatici_Doldur or lvHesap_Doldur, which read Onay_Satici and Onay_Hesap from those
' datasets. Those tables are then filtered by a company ref and laid out as level header rows,
' operation header rows and record rows, with each item's check state taken from the Isaretli
' column.
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Net.Mail
Partial Public Class frmOnayHrk
    Inherits System.Windows.Forms.Form

#Region " Combo Doldur Rútinleri "

    ''' <summary>
    ''' Lists companies with FirmaRef above zero and Silindi equal to zero, sorted by name. The
    ''' combo shows FirmaAd and returns FirmaRef as its value, and it keeps its reference to the
    ''' Firma table through DataSource.
    ''' </summary>
    Private Sub cbFirmaDoldur()
        Dim cnn As New OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()
        Dim dsVeriKaynagi As New DataSet
        Dim sSQL As String = "SELECT FirmaRef, FirmaAd" & _
                " FROM Firma" & _
                " WHERE FirmaRef > 0 AND Silindi = 0 ORDER BY FirmaAd"
        Dim da As New OleDbDataAdapter(sSQL, cnn)
        da.Fill(dsVeriKaynagi, "Firma")

        ' The display and value members are set before DataSource, so the binding uses these
        ' columns from the start.
        cbFirma.DisplayMember = "FirmaAd"
        cbFirma.ValueMember = "FirmaRef"
        cbFirma.DataSource = dsVeriKaynagi.Tables("Firma")

        dsVeriKaynagi.Dispose()
        da.Dispose()
        cnn.Close()
    End Sub

#End Region


#Region " Datasets "
    ''' <summary>
    ''' Reloads the four approval tables for the user in AKulRef. Each block drops the previously
    ''' loaded table first, because filling an existing table would add the fresh rows to the old
    ''' ones instead of replacing them.
    ''' </summary>
    Private Sub ds_Yarat()
        Dim cnn As New OleDbConnection
        cnn.ConnectionString = cnnStr
        cnn.Open()

        'Satici ___________________________________________
        If dsStc.Tables.Count > 0 Then
            dsStc.Tables.Remove("Onay_Satici")
        End If
        Dim sSQL As String = _
            "SELECT *  FROM OnayHrkSource_Satici WHERE KulRef = " & AKulRef
        Dim da As New OleDbDataAdapter(sSQL, cnn)
        da.Fill(dsStc, "Onay_Satici")
        da.Dispose()

        'Hesap ___________________________________________
        If dsHsp.Tables.Count > 0 Then
            dsHsp.Tables.Remove("Onay_Hesap")
        End If
        ' Same reload pattern for supplier account approvals, which lvHesap_Doldur reads.
        sSQL = _
            "SELECT *  FROM OnayHrkSource_SaticiHesap WHERE KulRef = " & AKulRef
        da = New OleDbDataAdapter(sSQL, cnn)
        da.Fill(dsHsp, "Onay_Hesap")
        da.Dispose()

        'Odeme ___________________________________________
        If dsOdm.Tables.Count > 0 Then
            dsOdm.Tables.Remove("Onay_Odeme")
        End If
        ' Same reload pattern for payment approvals into dsOdm.
        sSQL = _
            "SELECT *  FROM OnayHrkSource_Odeme WHERE KulRef = " & AKulRef
        da = New OleDbDataAdapter(sSQL, cnn)
        da.Fill(dsOdm, "Onay_Odeme")
        da.Dispose()

        'Detay ___________________________________________
        If dsDty.Tables.Count > 0 Then
            dsDty.Tables.Remove("Onay_Detay")
        End If
        ' Same reload pattern for payment detail approvals into dsDty.
        sSQL = _
            "SELECT *  FROM OnayHrkSource_OdemeDetay WHERE KulRef = " & AKulRef
        da = New OleDbDataAdapter(sSQL, cnn)
        da.Fill(dsDty, "Onay_Detay")
        da.Dispose()

        da.Dispose()
        cnn.Close()
        cnn = Nothing

    End Sub
#End Region

#Region " Ag Doldur Rutinleri "

    ''' <summary>
    ''' Builds a three-level list from Onay_Satici. After the item text, the columns are level ref,
    ''' field ref, operation ref, record ref, code, title, user name and request date. Header rows
    ''' put "0" in the refs they lack, so a level header has operation and record "0", and an
    ''' operation header has record "0".
    ''' </summary>
    Private Sub lvSatici_Doldur(ByVal pFrmRef As Integer)
        Dim cnn As New OleDbConnection
        Dim RowCount, iSeviye, iIslem, sy As Integer, dv As New DataView
        ' -1 works as a "nothing seen yet" value, so the first row always opens a level header and
        ' an operation header. This assumes no real ref equals -1.
        iSeviye = -1 : iIslem = -1

        ' These hold the item indexes of the current level and operation headers, so that an
        ' unmarked record can uncheck its own headers.
        Dim xSevSy As Integer = 0
        Dim xIslSy As Integer = 0

        lvSatici.Items.Clear()

        cnn.ConnectionString = cnnStr
        cnn.Open()

        dv.Table = dsStc.Tables("Onay_Satici")
        ' Keeps rows for the selected company together with rows whose FirmaRef is 0.
        dv.RowFilter = "FirmaRef = " & pFrmRef & " OR FirmaRef = 0"
        ' The sort is required because grouping only compares each row with the one before it.
        ' Unsorted rows would repeat the same level or operation header several times.
        dv.Sort = "OnaySeviyeRef, OnayIslemRef, KayitRef"

        ' RowCount stays equal to Items.Count, so Items(RowCount) always addresses the item that
        ' was just added.
        RowCount = 0
        For sy = 0 To dv.Count - 1
            If iSeviye <> dv(sy)("OnaySeviyeRef") Then
                lvSatici.Items.Add(dv(sy)("OnaySeviyeHrkAd"))
                lvSatici.Items(RowCount).SubItems.Add(dv(sy)("OnaySeviyeRef"))
                lvSatici.Items(RowCount).SubItems.Add(dv(sy)("OnayAlanRef"))
                lvSatici.Items(RowCount).SubItems.Add("0")
                lvSatici.Items(RowCount).SubItems.Add("0")
                lvSatici.Items(RowCount).SubItems.Add("")
                lvSatici.Items(RowCount).SubItems.Add("")
                lvSatici.Items(RowCount).SubItems.Add("")
                lvSatici.Items(RowCount).SubItems.Add("")
                lvSatici.Items(RowCount).BackColor = Color.PeachPuff
                lvSatici.Items(RowCount).ForeColor = Color.Black
                lvSatici.Items(RowCount).Checked = True
                xSevSy = RowCount
                ' Resetting the operation ref forces an operation header under every new level.
                ' For example, level 1 with operation 5 followed by level 2 with operation 5 still
                ' gets a second operation header.
                iIslem = -1
                RowCount = RowCount + 1
            End If
            ' An operation header row is added when OnayIslemRef differs from the previous
            ' row's or a new level starts. Its record column is "0".
            If iIslem <> dv(sy)("OnayIslemRef") Then
                lvSatici.Items.Add("      " & dv(sy)("OnayIslemAd"))
                lvSatici.Items(RowCount).SubItems.Add(dv(sy)("OnaySeviyeRef"))
                lvSatici.Items(RowCount).SubItems.Add(dv(sy)("OnayAlanRef"))
                lvSatici.Items(RowCount).SubItems.Add(dv(sy)("OnayIslemRef"))
                lvSatici.Items(RowCount).SubItems.Add("0")
                lvSatici.Items(RowCount).SubItems.Add("")
                lvSatici.Items(RowCount).SubItems.Add("")
                lvSatici.Items(RowCount).SubItems.Add("")
                lvSatici.Items(RowCount).SubItems.Add("")
                lvSatici.Items(RowCount).BackColor = Color.MistyRose
                lvSatici.Items(RowCount).ForeColor = Color.Black
                lvSatici.Items(RowCount).Checked = True
                xIslSy = RowCount
                RowCount = RowCount + 1
            End If

            ' Record rows have blank, indented text. Their data sits only in the subitems.
            lvSatici.Items.Add("            ")
            lvSatici.Items(RowCount).SubItems.Add(dv(sy)("OnaySeviyeRef"))
            lvSatici.Items(RowCount).SubItems.Add(dv(sy)("OnayAlanRef"))
            lvSatici.Items(RowCount).SubItems.Add(dv(sy)("OnayIslemRef"))
            lvSatici.Items(RowCount).SubItems.Add(dv(sy)("KayitRef"))
            lvSatici.Items(RowCount).SubItems.Add(dv(sy)("SaticiCode").ToString)
            lvSatici.Items(RowCount).SubItems.Add(dv(sy)("Unvan").ToString)
            lvSatici.Items(RowCount).SubItems.Add(dv(sy)("KulAd").ToString)
            lvSatici.Items(RowCount).SubItems.Add(Format(dv(sy)("OnayIstekTarih"), "General Date").ToString)
            ' A header stays checked only if every record under it is marked. For records with
            ' Isaretli 1, 0, 1, the second record unchecks both headers, and the third record's
            ' Else branch does not re-check them.
            If dv(sy)("Isaretli") = 0 Then
                lvSatici.Items(RowCount).Checked = False
                lvSatici.Items(xSevSy).Checked = False
                lvSatici.Items(xIslSy).Checked = False
            Else
                lvSatici.Items(RowCount).Checked = True
            End If

            ' These values are kept for the next iteration's change checks.
            iSeviye = dv(sy)("OnaySeviyeRef")
            iIslem = dv(sy)("OnayIslemRef")

            RowCount = RowCount + 1
        Next
        dv.Dispose()

        cnn.Close()
        cnn = Nothing

    End Sub

    ''' <summary>
    ''' Same grouping and checking rules as lvSatici_Doldur, applied to Onay_Hesap. Every row
    ''' carries 13 subitems, so the level and operation headers pad with blanks to match the record
    ''' rows.
    ''' </summary>
    Private Sub lvHesap_Doldur(ByVal pFrmRef As Integer)
        Dim cnn As New OleDbConnection
        Dim RowCount, iSeviye, iIslem, sy As Integer, dv As New DataView
        iSeviye = -1 : iIslem = -1

        Dim xSevSy As Integer = 0
        Dim xIslSy As Integer = 0

        lvHesap.Items.Clear()

        cnn.ConnectionString = cnnStr
        cnn.Open()

        dv.Table = dsHsp.Tables("Onay_Hesap")
        dv.RowFilter = "FirmaRef = " & pFrmRef & " OR FirmaRef = 0"
        dv.Sort = "OnaySeviyeRef, OnayIslemRef, KayitRef"

        RowCount = 0
        For sy = 0 To dv.Count - 1
            If iSeviye <> dv(sy)("OnaySeviyeRef") Then
                lvHesap.Items.Add(dv(sy)("OnaySeviyeHrkAd"))
                lvHesap.Items(RowCount).SubItems.Add(dv(sy)("OnaySeviyeRef"))
                lvHesap.Items(RowCount).SubItems.Add(dv(sy)("OnayAlanRef"))
                lvHesap.Items(RowCount).SubItems.Add("0")
                lvHesap.Items(RowCount).SubItems.Add("0")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).BackColor = Color.PeachPuff
                lvHesap.Items(RowCount).ForeColor = Color.Black
                lvHesap.Items(RowCount).Checked = True
                xSevSy = RowCount
                iIslem = -1
                RowCount = RowCount + 1
            End If
            If iIslem <> dv(sy)("OnayIslemRef") Then
                lvHesap.Items.Add("      " & dv(sy)("OnayIslemAd"))
                lvHesap.Items(RowCount).SubItems.Add(dv(sy)("OnaySeviyeRef"))
                lvHesap.Items(RowCount).SubItems.Add(dv(sy)("OnayAlanRef"))
                lvHesap.Items(RowCount).SubItems.Add(dv(sy)("OnayIslemRef"))
                lvHesap.Items(RowCount).SubItems.Add("0")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).SubItems.Add("")
                lvHesap.Items(RowCount).BackColor = Color.MistyRose
                lvHesap.Items(RowCount).ForeColor = Color.Black
                lvHesap.Items(RowCount).Checked = True
                xIslSy = RowCount
                RowCount = RowCount + 1
            End If
            lvHesap.Items.Add("            ")
            lvHesap.Items(RowCount).SubItems.Add(dv(sy)("OnaySeviyeRef"))
            lvHesap.Items(RowCount).SubItems.Add(dv(sy)("OnayAlanRef"))
            lvHesap.Items(RowCount).SubItems.Add(dv(sy)("OnayIslemRef"))
            lvHesap.Items(RowCount).SubItems.Add(dv(sy)("KayitRef"))
            ' This extra SaticiRef column shifts code, title and the later columns one index to
            ' the right compared with lvSatici. Code that reads subitems by index must use the
            ' layout of the matching list.
            lvHesap.Items(RowCount).SubItems.Add(dv(sy)("SaticiRef"))
            lvHesap.Items(RowCount).SubItems.Add(dv(sy)("SaticiCode").ToString)
            lvHesap.Items(RowCount).SubItems.Add(dv(sy)("Unvan").ToString)
            lvHesap.Items(RowCount).SubItems.Add(dv(sy)("BankaAd").ToString)
            lvHesap.Items(RowCount).SubItems.Add(dv(sy)("SubeAd").ToString)
            lvHesap.Items(RowCount).SubItems.Add(dv(sy)("Hesap").ToString)
            lvHesap.Items(RowCount).SubItems.Add(dv(sy)("DovizAd").ToString)
            lvHesap.Items(RowCount).SubItems.Add(dv(sy)("KulAd").ToString)
            lvHesap.Items(RowCount).SubItems.Add(Format(dv(sy)("OnayIstekTarih"), "General Date").ToString)
            ' As in the supplier list, a record with Isaretli 0 unchecks its level header and its
            ' operation header.
            If dv(sy)("Isaretli") = 0 Then
                lvHesap.Items(RowCount).Checked = False
                lvHesap.Items(xSevSy).Checked = False
                lvHesap.Items(xIslSy).Checked = False
            Else
                lvHesap.Items(RowCount).Checked = True
            End If

            iSeviye = dv(sy)("OnaySeviyeRef")
            iIslem = dv(sy)("OnayIslemRef")

            RowCount = RowCount + 1
        Next
        dv.Dispose()

        cnn.Close()
        cnn = Nothing

    End Sub

#End Region

End Class
