Imports FarPoint.Win.Spread

Namespace cspModComSpread

    ''' <summary>Writes values into the cells of a sheet by their Tag.</summary>
    Public Class SheetViewTagEditor
        Private ReadOnly sheet As SheetView

        Public Sub New(ByVal sv As SheetView)
            sheet = sv
        End Sub

        ''' <summary>Sets the value of the first cell tagged tag; a tag not on the sheet is skipped.</summary>
        Public Sub SetValue(ByVal tag As String, ByVal value As Object)
            Dim cell = sheet.GetCellFromTag(Nothing, tag)
            If cell IsNot Nothing Then cell.Value = value
        End Sub
    End Class

End Namespace
