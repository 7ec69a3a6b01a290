' Stand-in for Microsoft Excel's interop assembly (no Excel and no COM here).
' It hands the work to EPPlus 4.5.3.3 (LGPL) and has only the members the program calls.
Imports System.IO
Imports OfficeOpenXml

Namespace Microsoft.Office.Interop.Excel
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks
        ''' <summary>Closes every workbook still open, unsaved, as Excel does when it quits.</summary>
        Public Sub Quit()
            For Each book In Workbooks.Books.ToArray()
                book.Close(False)
            Next
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly Books As New List(Of Workbook)

        ''' <summary>Throws for a missing or unreadable file, and for an encrypted one opened without its password or with a wrong one.</summary>
        Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                             Optional Format As Object = Nothing, Optional Password As Object = Nothing,
                             Optional WriteResPassword As Object = Nothing, Optional IgnoreReadOnlyRecommended As Object = Nothing) As Workbook
            Dim file As New FileInfo(Filename)
            If Not file.Exists Then Throw New FileNotFoundException(Filename)
            Dim pass As String = If(Password Is Nothing, "", CStr(Password))
            Dim package = If(pass = "", New ExcelPackage(file), New ExcelPackage(file, pass))
            Return Added(New Workbook(package, Me))
        End Function

        ''' <summary>A new workbook with one empty sheet.</summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim package As New ExcelPackage()
            package.Workbook.Worksheets.Add("Sheet1")
            Return Added(New Workbook(package, Me))
        End Function

        Private Function Added(book As Workbook) As Workbook
            Books.Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly Package As ExcelPackage
        Private ReadOnly Owner As Workbooks

        Friend Sub New(package As ExcelPackage, owner As Workbooks)
            Me.Package = package
            Me.Owner = owner
            Worksheets = New Sheets(package.Workbook.Worksheets)
        End Sub

        Public ReadOnly Property Worksheets As Sheets

        ''' <summary>Saves as .xlsx; a non-empty Password encrypts the file with it.</summary>
        Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing)
            Dim file As New FileInfo(CStr(Filename))
            If String.IsNullOrEmpty(CStr(Password)) Then
                Package.SaveAs(file)
            Else
                Package.SaveAs(file, CStr(Password))
            End If
        End Sub

        ''' <summary>Changes are only kept by SaveAs, so SaveChanges is not needed here.</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            Owner.Books.Remove(Me)
            Package.Dispose()
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly Sheets As ExcelWorksheets

        Friend Sub New(sheets As ExcelWorksheets)
            Me.Sheets = sheets
        End Sub

        ''' <summary>1-based, as in Excel.</summary>
        Default Public ReadOnly Property Item(index As Object) As Object
            Get
                Return New Worksheet(Sheets(CInt(index)))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend Sub New(sheet As ExcelWorksheet)
            Cells = New Range(sheet.Cells)
        End Sub

        Public ReadOnly Property Cells As Range
    End Class

    Public Class Range
        Private ReadOnly Cell As ExcelRange

        Friend Sub New(cell As ExcelRange)
            Me.Cell = cell
        End Sub

        ''' <summary>One cell, row and column counted from 1.</summary>
        Default Public ReadOnly Property Item(row As Object, Optional column As Object = Nothing) As Object
            Get
                Return New Range(Cell(CInt(row), CInt(column)))
            End Get
        End Property

        ''' <summary>As Excel hands it back: Date for a date-formatted cell, Double for a number, String for text,
        ''' Nothing when empty. A Date set here gets a date format, as Excel gives it.</summary>
        Public Property Value As Object
            Get
                Dim v = Cell.Value
                If TypeOf v Is Double AndAlso IsDateFormat() Then Return Date.FromOADate(CDbl(v))
                Return v
            End Get
            Set(value As Object)
                Cell.Value = value
                If TypeOf value Is Date Then
                    Cell.Style.Numberformat.Format = If(CDate(value).TimeOfDay = TimeSpan.Zero, "yyyy/m/d", "yyyy/m/d h:mm")
                End If
            End Set
        End Property

        ' Built-in date formats (14-22, 45-47, and the Japanese 27-36, 50-58), or a custom format with
        ' date or time codes outside quoted text, [..] sections and \-escaped characters.
        Private Function IsDateFormat() As Boolean
            Dim id = Cell.Style.Numberformat.NumFmtID
            If (id >= 14 AndAlso id <= 22) OrElse (id >= 27 AndAlso id <= 36) OrElse (id >= 45 AndAlso id <= 47) OrElse (id >= 50 AndAlso id <= 58) Then Return True
            If id < 164 Then Return False
            Dim codes = Text.RegularExpressions.Regex.Replace(Cell.Style.Numberformat.Format, """[^""]*""|\[[^\]]*\]|\\.", "")
            Return Text.RegularExpressions.Regex.IsMatch(codes, "[ymdhsYMDHS]")
        End Function
    End Class
End Namespace

Namespace Runtime.InteropServices
    ''' <summary>Takes the program's unqualified Runtime.InteropServices.Marshal calls: the objects above are
    ''' plain managed objects with no COM reference to release.</summary>
    Public Module Marshal
        Public Function ReleaseComObject(o As Object) As Integer
            Return 0
        End Function
    End Module
End Namespace
