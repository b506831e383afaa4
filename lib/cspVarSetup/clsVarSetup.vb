Namespace cspVarSetup

    Public Class clsVarSetup

        ''' <summary>The signed-in user and the rights from the member table.</summary>
        Public Class userRecord
            ''' <summary>
            ''' Public fields, not properties; unset strings stay Nothing, certYes starts False and
            ''' certIndex starts 0.
            ''' </summary>
            Public ID As String
            Public Name As String
            Public Jinchal As String
            Public Bu As String
            Public aSelect As String
            Public aInsert As String
            Public aDelete As String
            Public aPrint As String
            ''' <summary>
            ''' certYes and certIndex are the only fields that are not strings.
            ''' </summary>
            Public certYes As Boolean
            Public certIndex As Integer
        End Class

    End Class

End Namespace
