' Lets the user move the selected signer in lbTalimatSon up or down one place, and keeps the
' SiraNo column of TalimatImza in step with the list order. Each handler opens its own OleDb
' connection from cnnStr. It swaps the SiraNo values of the selected row and its neighbour inside
' one transaction, then swaps the two list items and commits. A list item at zero-based index i is
' stored with SiraNo i+1, and its TlmImzaRef key is held as the item's ItemData. Any exception
' rolls the transaction back, then the error is shown and logged.
#Region "Imports"

Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility
Imports Redemption
Imports encryptSTR
Imports Shorty.Windows.Forms
Imports CysaRo.LogManager

#End Region

Partial Public Class frmGonder
    Inherits System.Windows.Forms.Form


#Region "Declarations"

    '=========> Value Declaration
#End Region

#Region "Change Listbox position"
    Private Sub btnYukari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYukari.Click
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim trn As OleDbTransaction = Nothing
        Try
            If Me.lbTalimatSon.Items.Count <= 1 Then Exit Sub
            ' Index 0 is already at the top, and -1 means nothing is selected.
            If Me.lbTalimatSon.SelectedIndex <= 0 Then Exit Sub
            Dim strTmp(1) As String
            cn.ConnectionString = cnnStr
            cn.Open()
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            Dim siraTmp As Short = lbTalimatSon.SelectedIndex
            ' The item above is saved, key and text, because it is removed and reinserted below
            ' the selected one.
            strTmp(0) = VB6.GetItemData(lbTalimatSon, siraTmp - 1)
            strTmp(1) = VB6.GetItemString(lbTalimatSon, siraTmp - 1)
            trn = cn.BeginTransaction()
            cmd.Transaction = trn
            ' The selected item takes the SiraNo of the slot above. For example, moving index 2 up
            ' gives it SiraNo 2, and the item at index 1 gets SiraNo 3.
            Dim strSQL As String = "UPDATE TalimatImza SET SiraNo = " & siraTmp & " WHERE TlmImzaRef = " & VB6.GetItemData(lbTalimatSon, siraTmp)
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "UPDATE TalimatImza SET SiraNo = " & siraTmp + 1 & " WHERE TlmImzaRef = " & strTmp(0)
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            Me.lbTalimatSon.BeginUpdate()
            ' Removing the upper item shifts the selected one up to siraTmp-1, so inserting the
            ' saved item at siraTmp places it just below.
            lbTalimatSon.Items.RemoveAt(siraTmp - 1)
            lbTalimatSon.Items.Insert(siraTmp, New VB6.ListBoxItem(strTmp(1), CInt(strTmp(0))))
            lbTalimatSon.EndUpdate()
            ' Selection follows the moved entry to its new index.
            lbTalimatSon.SelectedIndex = siraTmp - 1
            trn.Commit()
            cmd.Dispose()
            cn.Dispose()
        Catch err As Exception
            ' trn stays Nothing if the failure came before BeginTransaction, so rollback is
            ' attempted only once a transaction exists.
            If trn IsNot Nothing Then trn.Rollback()
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnYukari_Click()" & vbCr & "Hata oluştu" & vbCr & err.ToString, _
            "ORNEKBANK İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmd.Dispose()
            cn.Dispose()
            CysaRo.LogManager.Log(Me.Name, err.ToString, CysaRo.LogManager.LogType.Application)
        End Try
    End Sub
    Private Sub btnAsagi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsagi.Click
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim trn As OleDbTransaction = Nothing
        Try
            If Me.lbTalimatSon.Items.Count <= 1 Then Exit Sub
            ' The last item cannot move down, and -1 means nothing is selected.
            If Me.lbTalimatSon.SelectedIndex < 0 OrElse Me.lbTalimatSon.SelectedIndex >= Me.lbTalimatSon.Items.Count - 1 Then Exit Sub

            Dim strTmp(1) As String
            cn.ConnectionString = cnnStr
            cn.Open()
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            Dim siraTmp As Short = lbTalimatSon.SelectedIndex
            ' The item below is saved, because it is removed and reinserted above the selected
            ' one.
            strTmp(0) = VB6.GetItemData(lbTalimatSon, siraTmp + 1)
            strTmp(1) = VB6.GetItemString(lbTalimatSon, siraTmp + 1)
            trn = cn.BeginTransaction()
            cmd.Transaction = trn
            ' The selected item takes the SiraNo of the slot below. For example, moving index 1
            ' down gives it SiraNo 3, and the item at index 2 gets SiraNo 2.
            Dim strSQL As String = "UPDATE TalimatImza SET SiraNo = " & siraTmp + 2 & " WHERE TlmImzaRef = " & VB6.GetItemData(lbTalimatSon, siraTmp)
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            strSQL = "UPDATE TalimatImza SET SiraNo = " & siraTmp + 1 & " WHERE TlmImzaRef = " & strTmp(0)
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()

            Me.lbTalimatSon.BeginUpdate()
            ' The lower item is removed first, so inserting it at siraTmp pushes the selected item
            ' down to siraTmp+1.
            lbTalimatSon.Items.RemoveAt(siraTmp + 1)
            lbTalimatSon.Items.Insert(siraTmp, New VB6.ListBoxItem(strTmp(1), CInt(strTmp(0))))
            lbTalimatSon.EndUpdate()
            lbTalimatSon.SelectedIndex = siraTmp + 1
            trn.Commit()
            cmd.Dispose()
            cn.Dispose()
        Catch err As Exception
            ' Rollback happens only when a transaction has begun.
            If trn IsNot Nothing Then trn.Rollback()
            MessageBox.Show("Hata Yeri : " & Me.Name & vbCr & "Hata fonksiyonu : btnAsagi_Click()" & vbCr & "Hata oluştu" & vbCr & err.ToString, _
                        "ORNEKBANK İLETİ - HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmd.Dispose()
            cn.Dispose()
            CysaRo.LogManager.Log(Me.Name, err.ToString, CysaRo.LogManager.LogType.Application)
        End Try
    End Sub
#End Region

End Class
