Imports cspModCommon
Imports cspModComSpread.modComSpread
Imports DevComponents.DotNetBar.Controls

''' <summary>
''' 정신과 응급치료기록지: the view of PsyEmerTreatController. The three texts take phrases of
''' ss_gubun A1/A2/A3 (their Tag) from the code search, save new ones, and expand a code on F9.
''' </summary>
Public Class FrmPsyEmerTreat
    Implements IPsyEmerTreat

    ''' <summary>
    ''' The form does no loading, saving or deleting itself: each button hands the work to this
    ''' controller, and the controller sends data back through the IPsyEmerTreat members.
    ''' SetController therefore has to run before the form is shown, because the Shown handler
    ''' already calls it.
    ''' </summary>
    Private _controller As PsyEmerTreatController
    Private _info As ChartInfo
    ''' <summary>
    ''' This is the key of the loaded record, and 0 means a new one. With 0, GetModel asks
    ''' SsPetRepository.GetAuto for the key of this chart, date and yuhyung, while btnDelete passes
    ''' the value unchanged.
    ''' </summary>
    Private _auto As Long
    ''' <summary>
    ''' This is the author written into the saved model. Clear sets it to the given ID, while
    ''' LoadData keeps the stored author, so editing an existing record does not change who is
    ''' recorded as its writer.
    ''' </summary>
    Private _username As String

    Public Sub SetController(controller As PsyEmerTreatController) Implements IPsyEmerTreat.SetController
        _controller = controller
    End Sub

    Public Sub SetChartInfo(info As ChartInfo) Implements IPsyEmerTreat.SetChartInfo
        _info = info
        ' The admission date is an eight-digit yyyyMMdd string, and the "0000-00-00" mask shows it
        ' with dashes.
        lblPatient.Text = $"{info.Wj.Suname} ({info.Chart})    {info.Wj.Sex} / {info.Nai}세    주민번호 {info.Wj.Jumin}    입원일 {sFormat(info.Ibymd, "0000-00-00")}    병실 {info.Bs}"
        lblPatient2.Text = $"전화 {info.Wj.Tel}    주소 {info.Wj.Juso}"
        dtiYmd.Value = getDate(info.Ymd, Date.Today)
    End Sub

    Public Sub Clear(id As String) Implements IPsyEmerTreat.Clear
        _auto = 0
        _username = id
        txtJindan.Text = "" : txtJungsang.Text = "" : txtSayu.Text = ""
        txtSTime.Text = "" : txtETime.Text = ""
        ' A cleared form puts the signed-in ID into 수행자, so the current user is the performer
        ' unless someone else is typed.
        txtJisija.Text = "" : txtSuhengja.Text = id : txtSign.Text = ""
        ' Setting Text from code raises no Leave event, so names and sign images are refreshed
        ' here explicitly.
        ShowMembers()
    End Sub

    Public Sub LoadData(pet As SsPetModel) Implements IPsyEmerTreat.LoadData
        _auto = pet.Auto
        _username = pet.Username
        dtiYmd.Value = getDate(pet.Ymd, Date.Today)
        txtJindan.Text = pet.Jindan : txtJungsang.Text = pet.Jungsang : txtSayu.Text = pet.Sayu
        ' Ctime holds two four-character HHMM values back to back, so "09301015" gives start
        ' "0930" and end "1015". Appending "" makes a Nothing value a string before Left and Mid
        ' are applied.
        txtSTime.Text = Strings.Left(pet.Ctime & "", 4) : txtETime.Text = Mid(pet.Ctime & "", 5, 4)
        txtJisija.Text = pet.Jisija : txtSuhengja.Text = pet.Suhengja : txtSign.Text = pet.Sign
        ShowMembers()
    End Sub

    Public Sub LoadHistory(pets As List(Of SsPetModel)) Implements IPsyEmerTreat.LoadHistory
        Dim sv = sprHistory.Sheets(0)
        ' RowCount is set to the list size first, so every CellX write lands in an existing row
        ' and rows left from a longer earlier list disappear.
        sv.RowCount = pets.Count
        For i As Integer = 0 To pets.Count - 1
            CellX(sv, i, "일자").Value = sFormat(pets(i).Ymd, "0000-00-00")
            CellX(sv, i, "진단명").Value = pets(i).Jindan
            CellX(sv, i, "작성자").Value = pets(i).Username
            ' The record key kept in the "auto" column is what sprHistory_CellDoubleClick reads
            ' back to load that record.
            CellX(sv, i, "auto").Value = pets(i).Auto
        Next
    End Sub

    Private Function GetModel() As SsPetModel
        Dim ymd = Format(dtiYmd.Value, "yyyyMMdd")
        ' Ctime is rebuilt as start followed by end, the reverse of LoadData's split at four
        ' characters, so both times are expected as four-digit HHMM. Check is always "1", and the
        ' patient fields come from _info, not from the text boxes.
        Return New SsPetModel With {
            .Auto = If(_auto > 0, _auto, SsPetRepository.GetAuto(_info.Wj.Chart, ymd, _info.Yuhyung)), .Itauto = _info.Itauto, .Ymd = ymd, .Chart = _info.Wj.Chart,
            .Yuhyung = _info.Yuhyung, .Suname = _info.Wj.Suname, .Check = "1", .Nai = _info.Nai, .Sex = _info.Wj.Sex,
            .Jumin = _info.Wj.Jumin, .Jinchal = _info.Jinchal, .Tel = _info.Wj.Tel, .Bs = _info.Bs, .Juso = _info.Wj.Juso,
            .Ibymd = _info.Ibymd, .Jindan = Trim(txtJindan.Text), .Jungsang = Trim(txtJungsang.Text), .Sayu = Trim(txtSayu.Text),
            .Ctime = Trim(txtSTime.Text) & Trim(txtETime.Text), .Jisija = Trim(txtJisija.Text), .Suhengja = Trim(txtSuhengja.Text),
            .Sign = Trim(txtSign.Text), .Username = _username}
    End Function

    ''' <summary>Shows the name and signature image of the member IDs typed as 지시자, 수행자 and 담당의사.</summary>
    Private Sub ShowMembers() Handles txtJisija.Leave, txtSuhengja.Leave, txtSign.Leave
        ' Each tuple pairs an ID text box with the label and picture box that show that member's
        ' name and sign.
        For Each m In {(txtJisija, lblJisijaName, picJisija), (txtSuhengja, lblSuhengjaName, picSuhengja), (txtSign, lblSignName, picSign)}
            ' A blank ID skips the member lookup, which leaves member Nothing and clears the label
            ' and the picture.
            Dim member = If(Trim(m.Item1.Text) = "", Nothing, MemberData.GetModel(Trim(m.Item1.Text), "*", Nothing))
            m.Item2.Text = member?.Name
            m.Item3.Image = If(member Is Nothing, Nothing, ImgLoad(member.Sign))
        Next
    End Sub

    Private Sub FrmPsyEmerTreat_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The first load uses the date held by the controller's Info, not the picker, and the
        ' history list is filled right after.
        _controller.LoadData(_controller.Info.Ymd)
        _controller.LoadHistory()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        _controller.LoadData(Format(dtiYmd.Value, "yyyyMMdd"))
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        _controller.Clear()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Only after a successful save are the record for the picker date and the history list
        ' reloaded, so _auto picks up the stored key and the new row appears in the list.
        If _controller.Save(GetModel()) Then
            _controller.LoadData(Format(dtiYmd.Value, "yyyyMMdd"))
            _controller.LoadHistory()
        End If
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        _controller.Print(GetModel())
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' For a record that was never saved, _auto is 0 and that 0 is what reaches Delete.
        If _controller.Delete(_auto) Then
            _controller.LoadData()
            _controller.LoadHistory()
        End If
    End Sub

    Private Sub btnHistory_Click(sender As Object, e As EventArgs) Handles btnHistory.Click
        _controller.LoadHistory()
    End Sub

    Private Sub sprHistory_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprHistory.CellDoubleClick
        ' Header clicks and row -1 are ignored.
        If e.ColumnHeader OrElse e.Row < 0 Then Exit Sub
        ' Val turns an empty cell into 0.
        _controller.LoadDataByAuto(Val(CellX(sprHistory.Sheets(0), e.Row, "auto").Value & ""))
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Function CodeBox(gubun As String) As RichTextBoxEx
        ' The text box whose Tag equals the gubun is returned. First throws when no box carries
        ' that Tag, so each button's Tag must match one of the three text boxes.
        Return {txtJindan, txtJungsang, txtSayu}.First(Function(t) t.Tag = gubun)
    End Function

    Private Sub btnCodeSearch_Click(sender As Object, e As EventArgs) Handles btnA1Search.Click, btnA2Search.Click, btnA3Search.Click
        Dim txt = CodeBox(sender.Tag)
        ' The chosen phrase replaces an empty box, or otherwise goes on a new line after the
        ' existing text.
        clsPsyTheraphy.ShowCodeSearch(sender.Tag, Sub(t) txt.Text = If(Trim(txt.Text) = "", t, txt.Text & vbLf & t))
    End Sub

    Private Sub btnCodeInsert_Click(sender As Object, e As EventArgs) Handles btnA1Insert.Click, btnA2Insert.Click, btnA3Insert.Click
        ' The box's trimmed text is offered as a new phrase of the kind named by the button's Tag.
        clsPsyTheraphy.ShowCodeInsert(_controller.MUsrR, sender.Tag, Trim(CodeBox(sender.Tag).Text))
    End Sub

    Private Sub txtCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtJindan.KeyDown, txtJungsang.KeyDown, txtSayu.KeyDown
        ' F9 passes the box and its Tag to HotkeyManager, which expands the code in that box.
        If e.KeyCode = Keys.F9 Then Call New HotkeyManager(sender, sender.Tag).SetHotkeyValue()
    End Sub
End Class
