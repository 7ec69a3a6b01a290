' Stand-in for Microsoft Excel's interop assembly (no Excel and no COM here).
' Placeholder: the types the program names; the Excel import issue gives them their work.
Namespace Microsoft.Office.Interop.Excel
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                             Optional Format As Object = Nothing, Optional Password As Object = Nothing,
                             Optional WriteResPassword As Object = Nothing, Optional IgnoreReadOnlyRecommended As Object = Nothing) As Workbook
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As Sheets
        Public Sub Close(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Sheets
        Default Public ReadOnly Property Item(index As Object) As Object
            Get
                Return Nothing
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public ReadOnly Property Cells As Range
    End Class

    Public Class Range
        Default Public ReadOnly Property Item(row As Object, Optional column As Object = Nothing) As Object
            Get
                Return Nothing
            End Get
        End Property
        Public Property Value As Object
    End Class
End Namespace
