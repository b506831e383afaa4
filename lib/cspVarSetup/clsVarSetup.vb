Namespace cspVarSetup

    Public Class clsVarSetup

        ''' <summary>The signed-in user and the rights from the member table.</summary>
        Public Structure userRecord
            Dim ID As String
            Dim Name As String
            Dim Jinchal As String
            Dim Bu As String
            Dim aSelect As String
            Dim aInsert As String
            Dim aDelete As String
            Dim aPrint As String
            Dim certYes As Boolean
            Dim certIndex As Integer
        End Structure

    End Class

End Namespace
