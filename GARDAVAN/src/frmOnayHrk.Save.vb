' Records approval or rejection decisions for the rows the user marked in one of four approval
' grids, writing them to OnayHareket and to the approved record's own table. kaydet picks a
' DataTable by area number and walks its marked rows. For each row it builds UPDATE and INSERT
' text, runs it on one OleDb transaction, and commits once at the end. Any failing statement rolls
' back everything, shows an error box and returns False. odemeGuncelle separately walks the marked
' payment-detail rows and calls odemeAdetTutarGuncelle for each row's OdemeRef; both methods read
' the shared datasets, and kaydet also uses cnnStr and AKulRef.
Imports System.Data.OleDb
Partial Public Class frmOnayHrk

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pAlanRef selects the area and pOnyDurum the decision (3 accept, 2 reject); the result is
    ''' True only when the transaction was committed.
    ''' </summary>
    Private Function kaydet(ByVal pAlanRef As Integer, ByVal pOnyDurum As Byte) As Boolean

        ' Status written to OnayHareket.Onay and to the source record: 3 for acceptance at the
        ' final level, 1 for acceptance below it, 2 for rejection.
        Dim vOnyDrm As Byte
        Dim dbcomm As OleDbCommand
        Dim dbconn As OleDbConnection
        Dim dbTrans As OleDbTransaction

        dbconn = New OleDbConnection()
        dbcomm = New OleDbCommand()

        Dim vSQLStr As String
        Dim vDvw As DataView
        vDvw = New DataView
        dbconn.ConnectionString = cnnStr
        dbconn.Open()
        dbcomm.Connection = dbconn
        dbcomm.CommandType = CommandType.Text
        ' A single transaction covers every marked row, so a failure on a later row also undoes
        ' the statements already run for earlier rows.
        dbTrans = dbconn.BeginTransaction()
        dbcomm.Transaction = dbTrans

        ' Area numbers map to grids as 1 seller, 4 seller account, 2 payment, 3 payment detail;
        ' the same number is written as OnayAlanRef and picks the source table further down.
        Select Case pAlanRef
            Case 1 : vDvw.Table = dsStc.Tables("Onay_Satici")
            Case 4 : vDvw.Table = dsHsp.Tables("Onay_Hesap")
            Case 2 : vDvw.Table = dsOdm.Tables("Onay_Odeme")
            Case 3 : vDvw.Table = dsDty.Tables("Onay_Detay")
        End Select

        ' Only rows the user ticked in the grid are visited.
        vDvw.RowFilter = "Isaretli = 1"

        ' The outer handler catches errors the per-statement handlers do not cover, such as a
        ' failed conversion while concatenating row values into SQL.
        Try
        For i As Integer = 0 To vDvw.Count - 1
            If vDvw(i)("Isaretli") = 1 Then

                ' Acceptance splits on level: for example OnaySvyIst 3 with OnaySeviyeRef 3 takes
                ' the final branch with status 3, while 3 with 2 takes the Else branch with status
                ' 1.
                If pOnyDurum = 3 Then 'KAbul
                    'Son seviye onayı verildi ise
                    If vDvw(i)("OnaySvyIst") = vDvw(i)("OnaySeviyeRef") Then
                        'Önceki Onay Tamamlandı olarak güncelleniyor.
                        vOnyDrm = 3
                        ' Closes the request row (Tip 0) and stores the level that gave the final
                        ' approval.
                        vSQLStr = "UPDATE OnayHareket SET"
                        vSQLStr += " Kapali = True, OnaySvySon = " & vDvw(i)("OnaySeviyeRef") & ", Onay = " & vOnyDrm
                        ' FirmaRef, area, OnayIslemRef, KayitRef and request date together select
                        ' the rows of one approval request; Tip then picks the request row or the
                        ' action rows.
                        vSQLStr += " WHERE FirmaRef = " & vDvw(i)("FirmaRef")
                        vSQLStr += " AND OnayAlanRef = " & pAlanRef
                        vSQLStr += " AND OnayIslemRef = " & vDvw(i)("OnayIslemRef")
                        vSQLStr += " AND KayitRef = " & vDvw(i)("KayitRef")
                        ' The date goes in as text converted by the database's cDate, so the row's
                        ' date text must be in a form the database parses.
                        vSQLStr += " AND Tarih = cDate('" & vDvw(i)("OnayIstekTarih") & "')"
                        vSQLStr += " AND Tip = 0"

                        dbcomm.CommandText = vSQLStr
                        Try
                            dbcomm.ExecuteNonQuery()
                        Catch ex As Exception
                            ' Rollback undoes every statement of this call; the connection is
                            ' closed and False returned so the caller knows nothing was saved.
                            dbTrans.Rollback()
                            MessageBox.Show("Hata Yeri : frmOnayHrk" & vbCr & "Hata fonksiyonu : kaydet()" & vbCr & "Hata Oluştu" & _
                                            vbCr & ex.Message.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            dbcomm.Dispose()
                            dbconn.Close()
                            dbconn = Nothing
                            kaydet = False
                            Exit Function
                        End Try

                        ' Closes every Tip 1 action row already recorded for this request before
                        ' the final one is added.
                        vSQLStr = "UPDATE OnayHareket SET"
                        vSQLStr += " Kapali = True"
                        vSQLStr += " WHERE FirmaRef = " & vDvw(i)("FirmaRef")
                        vSQLStr += " AND OnayAlanRef = " & pAlanRef
                        vSQLStr += " AND OnayIslemRef = " & vDvw(i)("OnayIslemRef")
                        vSQLStr += " AND KayitRef = " & vDvw(i)("KayitRef")
                        vSQLStr += " AND Tarih = cDate('" & vDvw(i)("OnayIstekTarih") & "')"
                        vSQLStr += " AND Tip = 1"

                        dbcomm.CommandText = vSQLStr
                        Try
                            dbcomm.ExecuteNonQuery()
                        Catch ex As Exception
                            dbTrans.Rollback()
                            MessageBox.Show("Hata Yeri : frmOnayHrk" & vbCr & "Hata fonksiyonu : kaydet()" & vbCr & "Hata Oluştu" & _
                                            vbCr & ex.Message.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                            dbcomm.Dispose()
                            dbconn.Close()
                            dbconn = Nothing
                            kaydet = False
                            Exit Function
                        End Try

                        ' Adds a Tip 1 row for this action, already closed because the request is
                        ' finished, stamped with the current time and AKulRef.
                        vSQLStr = "INSERT INTO OnayHareket (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali,"
                        vSQLStr += " OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                        vSQLStr += " VALUES ("
                        vSQLStr += vDvw(i)("FirmaRef") & ", " & pAlanRef & ", " & vDvw(i)("OnayIslemRef") & ", " & vDvw(i)("KayitRef")
                        ' Commas in the limit are replaced by dots so a decimal held with a comma
                        ' separator becomes a numeric literal, e.g. 1500,75 becomes 1500.75.
                        vSQLStr += " ,1 , cDate('" & _
                                   vDvw(i)("OnayIstekTarih") & "'), True, " & Replace(vDvw(i)("OnayLimitHrk"), ",", ".") & ", " & _
                                   vDvw(i)("OnaySvyIst")
                        vSQLStr += " , " & vDvw(i)("OnaySeviyeRef") & ", " & vOnyDrm & ", CDate('" & Date.Now & "'), " & AKulRef & ")"

                        dbcomm.CommandText = vSQLStr
                        Try
                            dbcomm.ExecuteNonQuery()
                        Catch ex As Exception
                            dbTrans.Rollback()
                            MessageBox.Show("Hata Yeri : frmOnayHrk" & vbCr & "Hata fonksiyonu : kaydet()" & vbCr & "Hata Oluştu" & _
                                            vbCr & ex.Message.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            dbcomm.Dispose()
                            dbconn.Close()
                            dbconn = Nothing
                            kaydet = False
                            Exit Function
                        End Try
                    Else
                        ' Intermediate acceptance leaves the request row open and only records the
                        ' level just approved in OnaySvySon, with status 1.
                        vOnyDrm = 1
                        vSQLStr = "UPDATE OnayHareket SET"
                        vSQLStr += " OnaySvySon = " & vDvw(i)("OnaySeviyeRef") & ", Onay = " & vOnyDrm
                        vSQLStr += " WHERE FirmaRef = " & vDvw(i)("FirmaRef")
                        vSQLStr += " AND OnayAlanRef = " & pAlanRef
                        vSQLStr += " AND OnayIslemRef = " & vDvw(i)("OnayIslemRef")
                        vSQLStr += " AND KayitRef = " & vDvw(i)("KayitRef")
                        vSQLStr += " AND Tarih = cDate('" & vDvw(i)("OnayIstekTarih") & "')"
                        vSQLStr += " AND Tip = 0"

                        dbcomm.CommandText = vSQLStr
                        Try
                            dbcomm.ExecuteNonQuery()
                        Catch ex As Exception
                            dbTrans.Rollback()
                            MessageBox.Show("Hata Yeri : frmOnayHrk" & vbCr & "Hata fonksiyonu : kaydet()" & vbCr & "Hata Oluştu" & _
                                            vbCr & ex.Message.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                            dbcomm.Dispose()
                            dbconn.Close()
                            dbconn = Nothing
                            kaydet = False
                            Exit Function
                        End Try

                        ' The action row is inserted open (Kapali False); earlier Tip 1 rows are
                        ' not closed in this branch.
                        vSQLStr = "INSERT INTO OnayHareket (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali,"
                        vSQLStr += " OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                        vSQLStr += " VALUES ("
                        vSQLStr += vDvw(i)("FirmaRef") & ", " & pAlanRef & ", " & vDvw(i)("OnayIslemRef") & ", " & vDvw(i)("KayitRef")
                        vSQLStr += " ,1 , cDate('" & vDvw(i)("OnayIstekTarih") & "'), False, " & _
                                   Replace(vDvw(i)("OnayLimitHrk"), ",", ".") & ", " & vDvw(i)("OnaySvyIst")
                        vSQLStr += " , " & vDvw(i)("OnaySeviyeRef") & ", " & vOnyDrm & ", CDate('" & Date.Now & "'), " & AKulRef & ")"

                        dbcomm.CommandText = vSQLStr
                        Try
                            dbcomm.ExecuteNonQuery()
                        Catch ex As Exception
                            dbTrans.Rollback()
                            MessageBox.Show("Hata Yeri : frmOnayHrk" & vbCr & "Hata fonksiyonu : kaydet()" & vbCr & "Hata Oluştu" & _
                                            vbCr & ex.Message.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            dbcomm.Dispose()
                            dbconn.Close()
                            dbconn = Nothing
                            kaydet = False
                            Exit Function
                        End Try
                    End If

                ElseIf pOnyDurum = 2 Then 'RED

                    ' Rejection at any level runs the same three statements as final acceptance,
                    ' but with status 2.
                    vOnyDrm = 2
                    vSQLStr = "UPDATE OnayHareket SET"
                    vSQLStr += " Kapali = True, OnaySvySon = " & vDvw(i)("OnaySeviyeRef") & ", Onay = " & vOnyDrm
                    vSQLStr += " WHERE FirmaRef = " & vDvw(i)("FirmaRef")
                    vSQLStr += " AND OnayAlanRef = " & pAlanRef
                    vSQLStr += " AND OnayIslemRef = " & vDvw(i)("OnayIslemRef")
                    vSQLStr += " AND KayitRef = " & vDvw(i)("KayitRef")
                    vSQLStr += " AND Tarih = cDate('" & vDvw(i)("OnayIstekTarih") & "')"
                    vSQLStr += " AND Tip = 0"

                    dbcomm.CommandText = vSQLStr
                    Try
                        dbcomm.ExecuteNonQuery()
                    Catch ex As Exception
                        dbTrans.Rollback()
                        MessageBox.Show("Hata Yeri : frmOnayHrk" & vbCr & "Hata fonksiyonu : kaydet()" & vbCr & "Hata Oluştu" & _
                                        vbCr & ex.Message.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        dbcomm.Dispose()
                        dbconn.Close()
                        dbconn = Nothing
                        kaydet = False
                        Exit Function
                    End Try

                    vSQLStr = "UPDATE OnayHareket SET"
                    vSQLStr += " Kapali = True"
                    vSQLStr += " WHERE FirmaRef = " & vDvw(i)("FirmaRef")
                    vSQLStr += " AND OnayAlanRef = " & pAlanRef
                    vSQLStr += " AND OnayIslemRef = " & vDvw(i)("OnayIslemRef")
                    vSQLStr += " AND KayitRef = " & vDvw(i)("KayitRef")
                    vSQLStr += " AND Tarih = cDate('" & vDvw(i)("OnayIstekTarih") & "')"
                    vSQLStr += " AND Tip = 1"

                    dbcomm.CommandText = vSQLStr
                    Try
                        dbcomm.ExecuteNonQuery()
                    Catch ex As Exception
                        dbTrans.Rollback()
                        MessageBox.Show("Hata Yeri : frmOnayHrk" & vbCr & "Hata fonksiyonu : kaydet()" & vbCr & "Hata Oluştu" & _
                                        vbCr & ex.Message.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        dbcomm.Dispose()
                        dbconn.Close()
                        dbconn = Nothing
                        kaydet = False
                        Exit Function
                    End Try

                    vSQLStr = "INSERT INTO OnayHareket (FirmaRef, OnayAlanRef, OnayIslemRef, KayitRef, Tip, Tarih, Kapali,"
                    vSQLStr += " OnayLimit, OnaySvyIst, OnaySvySon, Onay, SistemTarihi, KulRef)"
                    vSQLStr += " VALUES ("
                    vSQLStr += vDvw(i)("FirmaRef") & ", " & pAlanRef & ", " & vDvw(i)("OnayIslemRef") & ", " & vDvw(i)("KayitRef")
                    vSQLStr += " ,1 , cDate('" & vDvw(i)("OnayIstekTarih") & "'), True, " & _
                               Replace(vDvw(i)("OnayLimitHrk"), ",", ".") & ", " & vDvw(i)("OnaySvyIst")
                    vSQLStr += " , " & vDvw(i)("OnaySeviyeRef") & ", " & vOnyDrm & ", CDate('" & Date.Now & "'), " & AKulRef & ")"

                    dbcomm.CommandText = vSQLStr
                    Try
                        dbcomm.ExecuteNonQuery()
                    Catch ex As Exception
                        dbTrans.Rollback()
                        MessageBox.Show("Hata Yeri : frmOnayHrk" & vbCr & "Hata fonksiyonu : kaydet()" & vbCr & "Hata Oluştu" & _
                                        vbCr & ex.Message.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        dbcomm.Dispose()
                        dbconn.Close()
                        dbconn = Nothing
                        kaydet = False
                        Exit Function
                    End Try
                End If
            End If

            vSQLStr = ""
            ' Only operations 1 and 2 also copy the status to the approved record; for other
            ' operations only OnayHareket changes. The status is the one set for this row above.
            If vDvw(i)("OnayIslemRef") = 1 Or vDvw(i)("OnayIslemRef") = 2 Then

                ' The area number chooses the table and its key column; KayitRef supplies the key
                ' value.
                Select Case pAlanRef
                    Case 1
                        vSQLStr = "UPDATE Satici SET Onay = " & vOnyDrm & " WHERE SaticiRef = " & vDvw(i)("KayitRef")
                    Case 4
                        vSQLStr = "UPDATE SaticiHesap SET Onay = " & vOnyDrm & " WHERE SaticiHspRef = " & vDvw(i)("KayitRef")
                    Case 2
                        vSQLStr = "UPDATE Odeme SET Onay = " & vOnyDrm & " WHERE OdemeRef = " & vDvw(i)("KayitRef")
                    Case 3
                        vSQLStr = "UPDATE OdemeDetay SET Onay = " & vOnyDrm & " WHERE OdemeDetayRef = " & vDvw(i)("KayitRef")
                End Select

                Try
                    dbcomm.CommandText = vSQLStr
                    dbcomm.ExecuteNonQuery()
                Catch ex As Exception
                    dbTrans.Rollback()
                    MessageBox.Show("Hata Yeri : frmOnayHrk" & vbCr & "Hata fonksiyonu : kaydet()" & vbCr & "Hata Oluştu" & _
                                    vbCr & ex.Message.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dbcomm.Dispose()
                    dbconn.Close()
                    dbconn = Nothing
                    kaydet = False
                    Exit Function
                End Try

            End If

        Next i
        Catch ex As Exception
            dbTrans.Rollback()
            MessageBox.Show("Hata Yeri : frmOnayHrk" & vbCr & "Hata fonksiyonu : kaydet()" & vbCr & "Hata Oluştu" & _
                            vbCr & ex.Message.ToString, "BANKA İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbcomm.Dispose()
            dbconn.Close()
            dbconn = Nothing
            kaydet = False
            Exit Function
        End Try

        ' Reached only when every statement for every marked row succeeded, so all decisions are
        ' saved together.
        dbTrans.Commit()
        dbcomm.Dispose()
        dbconn.Close()
        dbconn = Nothing
        kaydet = True

    End Function

    ''' <summary>
    ''' Recalculates the payments that own the marked payment-detail rows, reading the same
    ''' Onay_Detay table and marking that kaydet uses for area 3.
    ''' </summary>
    Private Sub odemeGuncelle()
        Dim vDvw As New DataView
        vDvw.Table = dsDty.Tables("Onay_Detay")
        vDvw.RowFilter = "Isaretli = 1"
        For i As Integer = 0 To vDvw.Count - 1
            ' Runs once per marked detail row, so a payment with several marked details is
            ' recalculated several times.
            Call odemeAdetTutarGuncelle(n2l(vDvw(i)("OdemeRef").ToString))
        Next
        vDvw.Dispose()
    End Sub

End Class
