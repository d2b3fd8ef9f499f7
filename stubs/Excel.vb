' Stand-in for Excel (Microsoft.Office.Interop.Excel), a host program that this machine lacks: the
' types the program declares and only the members it calls. Each sheet keeps its cells as the
' program sets them. When the application is made visible, each sheet is written as a
' tab-separated text file into the temp folder, and that file's path is printed on the console.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Global.Microsoft.Office.Interop.Excel
    Public Class Application
        Public Property SheetsInNewWorkbook As Integer = 1
        Public ReadOnly Property Workbooks As New Workbooks(Me)

        Public WriteOnly Property Visible As Boolean
            Set(ByVal value As Boolean)
                If value = False Then Return
                For Each mBook As Workbook In Workbooks.Items
                    For Each mSheet As Worksheet In mBook.Worksheets.Items
                        Dim sFile As String = Path.Combine(Path.GetTempPath(), "Excel_" & mBook.Name & "_" & mSheet.Name & ".tsv")
                        File.WriteAllText(sFile, mSheet.ToText())
                        Console.WriteLine(sFile)
                    Next
                Next
            End Set
        End Property
    End Class

    Public Class Workbooks
        Private ReadOnly mApplication As Application
        Friend ReadOnly Items As New List(Of Workbook)

        Friend Sub New(ByVal application As Application)
            mApplication = application
        End Sub

        Public Function Add() As Workbook
            Dim mBook As New Workbook("Book" & (Items.Count + 1))
            For i As Integer = 1 To mApplication.SheetsInNewWorkbook
                mBook.Worksheets.Items.Add(New Worksheet With {.Name = "Sheet" & i})
            Next
            Items.Add(mBook)
            Return mBook
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Name As String
        Public ReadOnly Property Worksheets As New Sheets

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly Items As New List(Of Worksheet)

        ''' <summary>
        ''' Index is 1-based, as in Excel.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                Return Items(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class _Worksheet
        Public Property Name As String
        Friend ReadOnly mCells As New Dictionary(Of (Integer, Integer), Object)

        ''' <summary>
        ''' An A1 address of one cell, such as "B3".
        ''' </summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object) As Range
            Get
                Dim mAddress As Match = Regex.Match(CStr(Cell1).ToUpper, "^([A-Z]+)([0-9]+)$")
                Dim iColumn As Integer = 0
                For Each c As Char In mAddress.Groups(1).Value
                    iColumn = iColumn * 26 + AscW(c) - AscW("A"c) + 1
                Next
                Return New Range(Me, CInt(mAddress.Groups(2).Value), iColumn)
            End Get
        End Property

        Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Get
                Return New Range(Me, RowIndex, ColumnIndex)
            End Get
        End Property

        ''' <summary>
        ''' Rows 1 to the last row used, columns 1 to the last column used, tab-separated.
        ''' </summary>
        Friend Function ToText() As String
            Dim iRows As Integer = 0, iColumns As Integer = 0
            For Each mKey As (Integer, Integer) In mCells.Keys
                iRows = Math.Max(iRows, mKey.Item1)
                iColumns = Math.Max(iColumns, mKey.Item2)
            Next
            Dim sText As New Text.StringBuilder
            For iRow As Integer = 1 To iRows
                Dim sCells(iColumns - 1) As String
                For iColumn As Integer = 1 To iColumns
                    Dim mValue As Object = Nothing
                    mCells.TryGetValue((iRow, iColumn), mValue)
                    sCells(iColumn - 1) = Convert.ToString(mValue)
                Next
                sText.AppendLine(String.Join(vbTab, sCells))
            Next
            Return sText.ToString
        End Function
    End Class

    Public Class Worksheet
        Inherits _Worksheet
    End Class

    Public Class Range
        Private ReadOnly mSheet As _Worksheet
        Private ReadOnly mCell As (Integer, Integer)

        Friend Sub New(ByVal sheet As _Worksheet, ByVal row As Integer, ByVal column As Integer)
            mSheet = sheet
            mCell = (row, column)
        End Sub

        Public WriteOnly Property Value As Object
            Set(ByVal value As Object)
                mSheet.mCells(mCell) = value
            End Set
        End Property
    End Class

    Public Class Pictures
    End Class

    Public Class Picture
    End Class
End Namespace
