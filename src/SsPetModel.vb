Imports System.Reflection

''' <summary>
''' sspet row (pet_ columns): one psychiatric emergency treatment record. Sign, Jisija and
''' Suhengja hold member IDs; Ctime is the start HHMM followed by the end HHMM.
''' </summary>
Public Class SsPetModel
    Public Property Auto As Long
    Public Property Itauto As Long
    Public Property Ymd As String
    Public Property Chart As String
    Public Property Yuhyung As String
    Public Property Suname As String
    Public Property Check As String
    Public Property Nai As String
    Public Property Sex As String
    Public Property Jumin As String
    Public Property Jinchal As String
    Public Property Tel As String
    Public Property Bs As String
    Public Property Juso As String
    Public Property Ibymd As String
    Public Property Jindan As String
    Public Property Jungsang As String
    Public Property Sayu As String
    Public Property Ctime As String
    Public Property Jisija As String
    Public Property Suhengja As String
    Public Property Username As String
    Public Property Sign As String
    Public Property Etc1 As String
    Public Property Etc2 As String
    Public Property Etc3 As String
    Public Property Etc4 As String
    Public Property Etc5 As String

    Public Sub New()
    End Sub

    ''' <summary>Reads the pet_ columns the row holds; a column not selected (or NULL) keeps its default.</summary>
    Public Sub New(rd As IDataRecord)
        For i As Integer = 0 To rd.FieldCount - 1
            Dim p = GetType(SsPetModel).GetProperty(Mid(rd.GetName(i), 5), BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance)
            If p IsNot Nothing AndAlso Not rd.IsDBNull(i) Then p.SetValue(Me, Convert.ChangeType(rd.GetValue(i), p.PropertyType))
        Next
    End Sub
End Class
