' Stand-in for Microsoft Excel, which is a host program that isn't here, driven through
' Microsoft.Office.Interop.Excel: only the members SimpleAD calls. A workbook has one sheet that keeps the cells
' it is given; SaveAs writes them to the file as tab-separated rows, one line a row.
Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public Property DisplayAlerts As Boolean = True

        Public ReadOnly Property Workbooks As New Workbooks

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly sheet As New Worksheet

        Public ReadOnly Property Worksheets(ByVal Index As Integer) As Worksheet
            Get
                If Index <> 1 Then Throw New ArgumentOutOfRangeException("Index")
                Return sheet
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Rows As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, Object))

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 0, 0)
            End Get
        End Property

        Public Sub SaveAs(ByVal Filename As String)
            Dim lines As New List(Of String)
            For r As Integer = 1 To If(Rows.Count = 0, 0, Rows.Keys.Max)
                Dim line As New List(Of String)
                If Rows.ContainsKey(r) Then
                    For c As Integer = 1 To Rows(r).Keys.Max
                        line.Add(If(Rows(r).ContainsKey(c), CStr(Rows(r)(c)), ""))
                    Next
                End If
                lines.Add(String.Join(vbTab, line))
            Next
            IO.File.WriteAllLines(Filename, lines)
        End Sub
    End Class

    ''' <summary>
    ''' One cell, or with row and column 0 the whole sheet.
    ''' </summary>
    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly row, column As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer)
            Me.sheet = sheet
            Me.row = row
            Me.column = column
        End Sub

        Default Public ReadOnly Property Item(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Get
                Return New Range(sheet, RowIndex, ColumnIndex)
            End Get
        End Property

        Public Property Value As Object
            Get
                If Not sheet.Rows.ContainsKey(row) OrElse Not sheet.Rows(row).ContainsKey(column) Then Return Nothing
                Return sheet.Rows(row)(column)
            End Get
            Set(ByVal v As Object)
                If Not sheet.Rows.ContainsKey(row) Then sheet.Rows(row) = New SortedDictionary(Of Integer, Object)
                sheet.Rows(row)(column) = v
            End Set
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' Column widths mean nothing in a tab-separated file.
        ''' </summary>
        Public Sub AutoFit()
        End Sub
    End Class

End Namespace
