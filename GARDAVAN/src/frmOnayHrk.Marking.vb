' Keeps the check marks of a grouped approval ListView consistent and copies them into the
' matching approval DataSet rows. lvCheck handles a single item check, works out whether the row
' is a firm header, a group header or a record line, and carries the new state down to the rows it
' covers. It then recomputes the headers above that row and calls subSaticiIsaretleDs so each
' affected record's Isaretli column follows the list. The code relies on the list order: each
' header sits directly above the rows it covers. The shared lstLock flag stops the programmatic
' Checked changes from re-running this logic, and fLoad turns it off while the form loads.
Imports VB = Microsoft.VisualBasic

Partial Public Class frmOnayHrk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the DataTable row for one ListView record and sets its Isaretli column. pAd is the
    ''' ListView's name and selects which DataSet table is used.
    ''' </summary>
    Private Sub subSaticiIsaretleDs(ByVal pAd As String, ByVal pOAref As Integer, ByVal pOIref As Integer, ByVal pKytRef As Long, ByVal pTarih As Date, ByVal pIsrt As Boolean)
        Dim dv As DataView = New DataView
        Dim strF As String

        Select Case pAd
            Case "lvSatici"
                dv.Table = dsStc.Tables("Onay_Satici")
                ' Seller and account rows also match FirmaRef = 0, so rows not tied to a firm are
                ' found too; payment and detail rows must match the selected firm exactly.
                strF = "(FirmaRef = " & cbFirma.SelectedValue & " OR FirmaRef = 0) AND"
            Case "lvHesap"
                dv.Table = dsHsp.Tables("Onay_Hesap")
                strF = "(FirmaRef = " & cbFirma.SelectedValue & " OR FirmaRef = 0) AND"
            Case "lvOdeme"
                dv.Table = dsOdm.Tables("Onay_Odeme")
                strF = "FirmaRef = " & cbFirma.SelectedValue & " AND"
            Case "lvDetay"
                dv.Table = dsDty.Tables("Onay_Detay")
                strF = "FirmaRef = " & cbFirma.SelectedValue & " AND"
        End Select

        strF &= " OnayAlanRef = " & pOAref & " AND"
        strF &= " OnayIslemRef = " & pOIref & " AND"
        strF &= " KayitRef = " & pKytRef & " AND"
        ' The date is compared as text, so it must format the same way as the column values for
        ' the filter to find the row.
        strF &= " OnayIstekTarih = '" & pTarih & "'"

        dv.RowFilter = strF

        If (dv.Count > 0) Then
            ' In VB, True is -1, so True * -1 stores 1 and False stores 0. Only the first matching
            ' row is changed.
            dv.Item(0).Item("Isaretli") = pIsrt * -1
        End If

        dv.Dispose()
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the item's own Checked value changes, so the clicked row still shows
    ''' its old state throughout this method.
    ''' </summary>
    Private Sub lvCheck(ByRef pLv As ListView, ByVal e As ItemCheckEventArgs)
        If fLoad = True Then Exit Sub
        If lstLock = True Then Exit Sub

        Dim k As Integer
        Dim lst As Boolean = True
        Dim lst1 As Boolean = True
        Dim onyF As Integer = -1
        Dim onyS As Integer = -1
        Dim r1 As Integer
        Dim r2 As Integer
        Dim r As Byte
        Dim d As Date

        ' Setting Checked on other items raises ItemCheck again. The lock makes those nested calls
        ' return at once.
        lstLock = True
        'onay firma, onay satici, onay islem
        If e.CurrentValue = CheckState.Checked Then lst = False
        With pLv
            onyF = .Items(e.Index).SubItems(1).Text
            onyS = .Items(e.Index).SubItems(3).Text
            r = 1
            ' r gives the row level. With SubItems(3) = 0 and SubItems(4) = 0 it is 1 (firm
            ' header). With 5 and 0 it is 2 (group header). With 5 and 12 it is 3 (record).
            r += Math.Sign(CInt(.Items(e.Index).SubItems(3).Text))
            r += Math.Sign(CInt(.Items(e.Index).SubItems(4).Text))
            Select Case r
                Case 1
                    ' A firm header sets every following row of the same firm, but only rows with
                    ' a nonzero record ref are written to the DataSet.
                    For k = e.Index + 1 To .Items.Count - 1
                        If onyF <> CInt(.Items(k).SubItems(1).Text) Then Exit For
                        .Items(k).Checked = lst
                        If CInt(.Items(k).SubItems(4).Text) <> 0 Then
                            d = .Items(k).SubItems(.Columns.Count - 1).Text
                            subSaticiIsaretleDs(pLv.Name.ToString, .Items(k).SubItems(2).Text, .Items(k).SubItems(3).Text, n2d(.Items(k).SubItems(4).Text), d, lst)
                        End If
                    Next
                Case 2
                    For k = e.Index + 1 To .Items.Count - 1
                        If onyS <> CInt(.Items(k).SubItems(3).Text) Then Exit For
                        .Items(k).Checked = lst
                        d = .Items(k).SubItems(.Columns.Count - 1).Text
                        subSaticiIsaretleDs(pLv.Name.ToString, .Items(k).SubItems(2).Text, onyS, n2d(.Items(k).SubItems(4).Text), d, lst)
                    Next

                    ' Walks up to the nearest row whose SubItems(3) is "0", which is the firm
                    ' header. r2 stays 0 if no such row is found.
                    For k = e.Index To 0 Step -1
                        If .Items(k).SubItems(3).Text = "0" Then
                            r2 = k
                            Exit For
                        End If
                    Next

                    If lst = False Then
                        lst1 = False
                    Else
                        For k = r2 + 1 To .Items.Count - 1
                            If onyF <> CInt(.Items(k).SubItems(1).Text) Then Exit For
                            ' The clicked row is skipped because its Checked value is still the
                            ' old one.
                            If .Items(k).Checked = False And k <> e.Index Then
                                lst1 = False
                                Exit For
                            End If
                        Next
                    End If
                    .Items(r2).Checked = lst1
                Case 3
                    ' r1 is the nearest row above with no record ref (the group header), and r2 is
                    ' the firm header.
                    For k = e.Index To 0 Step -1
                        If .Items(k).SubItems(4).Text = "0" Then
                            r1 = k
                            Exit For
                        End If
                    Next
                    For k = e.Index To 0 Step -1
                        If .Items(k).SubItems(3).Text = "0" Then
                            r2 = k
                            Exit For
                        End If
                    Next

                    If lst = False Then
                        lst1 = False
                        .Items(r1).Checked = False
                        .Items(r2).Checked = False
                    Else
                        For k = r1 + 1 To .Items.Count - 1
                            If onyS <> CInt(.Items(k).SubItems(3).Text) Then Exit For
                            If .Items(k).Checked = False And k <> e.Index Then
                                lst1 = False
                                Exit For
                            End If
                        Next
                        .Items(r1).Checked = lst1

                        ' The firm header is only rechecked when the group is now fully checked.
                        ' The loop below sees the group header, which was just updated.
                        If lst1 = True Then
                            For k = r2 + 1 To .Items.Count - 1
                                If onyF <> CInt(.Items(k).SubItems(1).Text) Then Exit For
                                If .Items(k).Checked = False And k <> e.Index Then
                                    lst1 = False
                                    Exit For
                                End If
                            Next
                        End If

                        .Items(r2).Checked = lst1
                    End If

                    ' Only the clicked record is written to the DataSet. Header rows have no
                    ' DataSet row of their own.
                    d = .Items(e.Index).SubItems(.Columns.Count - 1).Text
                    subSaticiIsaretleDs(pLv.Name.ToString, .Items(e.Index).SubItems(2).Text, onyS, n2d(.Items(e.Index).SubItems(4).Text), d, lst)
            End Select
        End With
        ' Releases the lock so the next user click is handled.
        lstLock = False
    End Sub
End Class
