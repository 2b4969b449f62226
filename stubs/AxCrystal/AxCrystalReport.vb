' Stand-in for the report control AxCrystalReport (outside code), which can't be had here.
' No report is rendered: setting Action = 1 opens a plain window titled WindowTitle that lists
' the report file and the formulas given. Only the members the program calls.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace AxCrystal

    Public Class AxCrystalReport
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mFormulas As New SortedDictionary(Of Integer, String)
        Private mAction As Integer

        ''' <summary>The designer's saved control state; kept, not read (Nothing when the form's
        ''' resources hold none).</summary>
        Public Property OcxState As AxHost.State
        Public Property ReportFileName As String = ""
        Public Property WindowTitle As String = ""

        Public Property Formulas(ByVal index As Integer) As String
            Get
                Dim s As String = Nothing
                If mFormulas.TryGetValue(index, s) Then Return s
                Return ""
            End Get
            Set(ByVal value As String)
                mFormulas(index) = value
            End Set
        End Property

        ''' <summary>1 sends the report to a window.</summary>
        Public Property Action As Integer
            Get
                Return mAction
            End Get
            Set(ByVal value As Integer)
                mAction = value
                If value = 1 Then ShowReportWindow()
            End Set
        End Property

        ''' <summary>Clears the report file, window title and formulas.</summary>
        Public Sub Reset()
            ReportFileName = ""
            WindowTitle = ""
            mFormulas.Clear()
            mAction = 0
        End Sub

        Private Sub ShowReportWindow()
            Dim lines As New List(Of String)
            lines.Add("Report: " & ReportFileName)
            For Each kv As KeyValuePair(Of Integer, String) In mFormulas
                lines.Add("Formulas(" & kv.Key & ") = " & kv.Value)
            Next
            Dim txt As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                         .WordWrap = False, .Dock = DockStyle.Fill, .Lines = lines.ToArray()}
            Dim f As New Form With {.Text = WindowTitle, .Size = New Size(640, 400), .StartPosition = FormStartPosition.CenterScreen}
            f.Controls.Add(txt)
            f.Show()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
