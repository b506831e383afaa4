' Fills a one-sheet Spread form with a single sspet record and prints it. The constructor hides
' the headers, wraps the first sheet in a SheetViewTagEditor and runs SetDatas, which writes each
' value under a key starting with 'v'. Ward and room come from Bs, times from Ctime, names and
' signatures from member records, and the logo from the doctor's saup.
Imports System.ComponentModel
Imports cspModCommon
Imports cspModComSpread

Public Class SspetPrint
    Private ReadOnly Property Sv As FarPoint.Win.Spread.SheetView
        Get
            Return FpSpread1.Sheets(0)
        End Get
    End Property

    Private _pet As SsPetModel
    Private _editor As SheetViewTagEditor

    Private Function GetBs() As (String, String)
        Dim bs As String = Nothing
        Dim room As String = Nothing

        ' Only a 9-character Bs is split. For example, '003120101' gives Val('003') = 3, so '3병동',
        ' and room '1201 - 01'. Any other length leaves both values Nothing.
        If Len(_pet.Bs) = 9 Then
            bs = $"{Val(Left(_pet.Bs, 3))}병동"
            room = $"{Mid(_pet.Bs, 4, 4)} - {Mid(_pet.Bs, 8, 2)}"
        End If

        Return (bs, room)
    End Function

    Private Function GetHMs(time As String) As (String, String, String, String)
        Dim sHh = "  "
        Dim sMm = "  "

        Dim eHh = "  "
        Dim eMm = "  "

        ' An 8-character Ctime such as '09301045' yields ('09','30','10','45'). A Nothing time
        ' makes time?.Length Nothing, so the test fails, and the two-space placeholders stay in
        ' place.
        If time?.Length = 8 Then
            sHh = Mid(time, 1, 2)?.Trim
            sMm = Mid(time, 3, 2)?.Trim
            eHh = Mid(time, 5, 2)?.Trim
            eMm = Mid(time, 7, 2)?.Trim
        End If

        Return (sHh, sMm, eHh, eMm)
    End Function

    Private Sub SetDatas()
        Dim bsInfo = GetBs()
        Dim times = GetHMs(_pet.Ctime)

        _editor.SetValue("v병동", bsInfo.Item1)
        _editor.SetValue("v호실", bsInfo.Item2)
        ' The printed date is the day of printing, not the record's pet_ymd.
        _editor.SetValue("v출력일자", Now.ToString("yyyy년 MM월 dd일"))
        _editor.SetValue("v환자명", _pet.Suname)
        _editor.SetValue("v성별/나이", $"{_pet.Sex} / {_pet.Nai}")
        _editor.SetValue("v진단명", _pet.Jindan)
        _editor.SetValue("v현증상", _pet.Jungsang)
        _editor.SetValue("v사유", _pet.Sayu)
        _editor.SetValue("v처치시간", $"개시 {times.Item1} 시 {times.Item2} 분 부터 ~ 종료 {times.Item3} 시 {times.Item4} 분 까지")

        SetSign("보호사", _pet.Jisija)
        SetSign("간호사", _pet.Suhengja)
        SetSign("담당의사", _pet.Sign)


        SetLogo(_pet.Jinchal, _pet.Ymd)
    End Sub

    Private Sub SetSign(kind As String, id As String)
        ' A missing member leaves info as Nothing, so both the name and the signature are set to
        ' Nothing.
        Dim info = MemberData.GetModel(id, "*", Nothing)
        Dim signImg = BytesToImage(info?.sign)

        _editor.SetValue($"v{kind}", info?.name)
        _editor.SetValue($"v{kind}Sign", signImg)
    End Sub

    Private Sub SetLogo(jinchal As String, ymd As String)
        Dim pImage = SetupData.GetLogoImage(DoctorData.GetSaup(jinchal, ymd))
        _editor.SetValue("vLogo", pImage)
    End Sub

    Private Function BytesToImage(bytes As Byte()) As Image
        Dim result As Image = Nothing
        If bytes IsNot Nothing Then
            result = New Bitmap(modCommon.ImgLoad(bytes))
        End If
        Return result
    End Function


    Sub New(pet As SsPetModel)
        InitializeComponent()
        Sv.RowHeader.Visible = False
        Sv.ColumnHeader.Visible = False
        _pet = pet
        _editor = New SheetViewTagEditor(Sv)

        SetDatas()
    End Sub


    Sub Print()
        With Sv.PrintInfo()
            .Centering = FarPoint.Win.Spread.Centering.Both
            .ShowBorder = False
        End With

        FpSpread1.SafePrint(FpSpread1, 0)
    End Sub
End Class
