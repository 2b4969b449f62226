' Copies one row of a table into its companion table named with the "_Log" suffix, adding the
' operation code, the current time and the user reference. TabloAd, RefNoAd, RefNo, IslemTip and
' KulRef must be set before logYukle is called, since it reads only these fields and the
' connection string cnnStr.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Public Class cls_Log
	
	' Dual Interest Kodu   06.11.2007
	
	'Property Mod.    Inp./Dön.Türü
	'---------------------------------------
	'Write IslemTip - Byte  - Log İşlem Tip Tanımlıyoruz.
	'Write KulRef   - Integer  - Log İşlemlerinde Kullanıcı Tipini Tanımlar.
	'Write TabloAd  - String - Tablo Adı
	'Write RefNoAd  - String - Ref No Ad Tanımlıyoruz.
	'Write RefNo    - Long - Referans Numarasını Kodunu Tanımlıyoruz
	
	'Function  Mod.   Inp./Dön.Türü
	'---------------------------------------
	'logYukle  - Sub   - Log Tablosuna Kayıt Eklemek için Yazıyoruz ...
	Dim dTabloAd As String
	Dim dIslemTip As Byte
	Dim dKulRef As Integer
	Dim dUKod As Long
	Dim dUKodAd As String
	Public Property IslemTip() As Byte
		Get
			IslemTip = dIslemTip
		End Get
		Set(ByVal Value As Byte)
			dIslemTip = value
		End Set
	End Property
	Public Property KulRef() As Integer
		Get
			KulRef = dKulRef
		End Get
		Set(ByVal Value As Integer)
			dKulRef = value
		End Set
	End Property
	Public Property TabloAd() As String
		Get
			TabloAd = dTabloAd
		End Get
		Set(ByVal Value As String)
			dTabloAd = value
		End Set
	End Property
	Public Property RefNoAd() As String
		Get
			RefNoAd = dUKodAd
		End Get
		Set(ByVal Value As String)
			dUKodAd = value
		End Set
	End Property
	Public Property RefNo() As Long
		Get
			RefNo = dUKod
		End Get
		Set(ByVal Value As Long)
			dUKod = value
		End Set
	End Property
	Public Sub logYukle()
		Dim cnn As New OleDb.OleDbConnection
		Dim da_A As New OleDb.OleDbDataAdapter
		Dim sql As String
		Dim _Rs_A As DataSet
		Dim _Rs_B As DataSet
		Dim _Satir_A As DataRow
		Dim cnb As OleDb.OleDbCommandBuilder
		Dim sutun As Integer
		sql = ""
		_Rs_A = New DataSet
		_Rs_B = New DataSet
		cnn.ConnectionString = cnnStr
		' Open sits outside the Try, so a failed open skips the Finally cleanup; with no Catch,
		' any error inside the Try reaches the caller after the cleanup has run.
		cnn.Open()
		Try
		sql = "SELECT * FROM " & dTabloAd & " WHERE " & dUKodAd & " = " & dUKod
		da_A = New OleDb.OleDbDataAdapter(sql, cnn)
		_Rs_A.Tables.Add(dTabloAd)
		da_A.Fill(_Rs_A.Tables(dTabloAd))
		da_A.SelectCommand.Dispose()
		da_A.Dispose()
		_Rs_A.Tables(dTabloAd).Columns.Add("UKod", Type.GetType("System.Int32"))
		_Rs_A.Tables(dTabloAd).Columns.Add("LogIslemRef", Type.GetType("System.Byte"))
		_Rs_A.Tables(dTabloAd).Columns.Add("LogTarih", Type.GetType("System.DateTime"))
		_Rs_A.Tables(dTabloAd).Columns.Add("LogKulRef", Type.GetType("System.Int16"))
		' Only this query's schema is loaded, so no log rows are read; the adapter keeps the query
		' as the SELECT that the INSERT command is later built from.
		sql = "SELECT * FROM " & dTabloAd & "_Log WHERE UKod = " & CStr(0)
		da_A = New OleDb.OleDbDataAdapter(sql, cnn)
		_Rs_B.Tables.Add(dTabloAd & "_Log")
		da_A.FillSchema(_Rs_B.Tables(dTabloAd & "_Log"), SchemaType.Source)
		_Satir_A = _Rs_B.Tables(dTabloAd & "_Log").NewRow
		' Log column sutun takes source column sutun - 1 as text. With 10 log columns the loop
		' runs from 1 to 6, copying source columns 0 to 5 and leaving index 0 and the last three
		' columns for other values.
		For sutun = 1 To _Rs_B.Tables(dTabloAd & "_Log").Columns.Count - 4
			Try
				_Satir_A(sutun) = _Rs_A.Tables(dTabloAd).Rows(0)(sutun - 1).ToString
			Catch ex As Exception
				' If no source row matched, Rows(0) throws, so every copied column is set to
				' DBNull instead.
				_Satir_A(sutun) = System.DBNull.Value
			End Try
		Next
		_Satir_A("LogIslemRef") = dIslemTip
		_Satir_A("LogTarih") = Date.Now
		_Satir_A("LogKulRef") = dKulRef
		_Rs_B.Tables(dTabloAd & "_Log").Rows.Add(_Satir_A)
		cnb = New OleDb.OleDbCommandBuilder(da_A)
		da_A.InsertCommand = cnb.GetInsertCommand
		da_A.Update(_Rs_B.Tables(dTabloAd & "_Log"))
		Finally
		_Rs_A.Dispose()
		_Rs_B.Dispose()
		' cnb is still Nothing when an error occurs before the command builder is created.
		If cnb IsNot Nothing Then cnb.Dispose()
		da_A.Dispose()
		cnn.Close()
		End Try
		cnn = Nothing
	End Sub
End Class
