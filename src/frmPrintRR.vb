' Builds a seclusion and restraint record form and a monitoring log on FarPoint Spread sheets,
' fills them from record structures and database rows, and prints them. Each layout routine writes
' fixed label text with CellSet and empty, tagged data cells with DataCellSet. dataload then finds
' each data cell by its tag through InfoSet, infosetimg and infosetSign, and writes text, checkbox
' or radio images, or signature images into it. The signature images come from the form's public
' Image fields, so the caller must set those before calling P1Print or PrintLoad. fprint and
' sPrint set smart-print scaling to fit one page wide and then call SafePrint.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient
Imports cspCalculateStructure
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Public Class frmPrintRR

    Public public_Main As Object
    ''' <summary>
    ''' Source image for the "EMRSignImage" key of infosetSign; that key copies this image into a
    ''' new Bitmap before placing it in a cell.
    ''' </summary>
    Public EMRSignImage As Image


    ''' <summary>
    ''' Signature images for the execution side's orderer and performer. dataload writes a signature
    ''' cell only when the matching field is not Nothing, so assign these before P1Print or
    ''' PrintLoad runs.
    ''' </summary>
    Public efisign As Image
    Public efpSign As Image

    ''' <summary>
    ''' Signature images for the release side's orderer and performer. dataload reads them the same
    ''' way as the execution-side pair: a field left as Nothing leaves its signature cell empty.
    ''' </summary>
    Public RliSign As Image
    Public RlpSign As Image

    ''' <summary>
    ''' Instance of the nested structure below. The print routines in this class take
    ''' clsCalculateStructure.RestraintRecord instead, which is a separate type even though its name
    ''' is the same.
    ''' </summary>
    Friend Restraint As RestraintRecord
    ''' <summary>
    ''' Flat record of one restraint episode: patient header, execution and release people and
    ''' times, coded answers in RRfield1–17 and RRetc1–5, and monitoring columns. It has ExecDate
    ''' where dataload reads efYmd from the clsCalculateStructure type, so the two cannot be swapped
    ''' without changing dataload.
    ''' </summary>
    Structure RestraintRecord

        Dim Auto As Integer
        Dim Chart As String             '차트번호
        Dim SuName As String            '환자명
        Dim Category As String
        Dim Jinchal As String
        Dim Sex As String               '성별
        Dim Age As String               '나이
        Dim Classification As String    '입,퇴원 구분
        Dim AdmissionDate As String     '입원일  
        Dim [Date] As String
        Dim Time As String

        Dim ExecDate As String          '시행일자
        Dim efTime As String    '시행시간
        Dim efindicator As String       '시행지시자
        Dim efperformer As String       '시행수행자
        Dim efparticipant1 As String    '시행참여자1
        Dim efparticipant2 As String    '시행참여자2
        Dim releaseYmd As String        '해제일자
        Dim releaseTime As String       '해제시간
        Dim rlindicator As String       '해제지시자
        Dim rlperformer As String       '해제수행자
        Dim rlparticipant1 As String    '해제참여자1
        Dim rlparticipant2 As String    '해제참여자2
        Dim Extension As Integer        '연장
        Dim Diagnosis As String         '진단명

        ''' <summary>
        ''' Coded form answers are held as text; dataload compares the same-named fields of the
        ''' clsCalculateStructure record against "1" through "5".
        ''' </summary>
        Dim RRfield1 As String
        Dim RRfield2 As String
        Dim RRfield3 As String
        Dim RRfield4 As String
        Dim RRfield5 As String
        Dim RRfield6 As String
        Dim RRfield7 As String
        Dim RRfield8 As String
        Dim RRfield9 As String
        Dim RRfield10 As String
        Dim RRfield11 As String
        Dim RRfield12 As String
        Dim RRfield13 As String
        Dim RRfield14 As String
        Dim RRfield15 As String
        Dim RRfield16 As String
        Dim RRfield17 As String
        Dim RRetc1 As String
        Dim RRetc2 As String
        Dim RRetc3 As String
        Dim RRetc4 As String
        Dim RRetc5 As String

        Dim RRMwrTime As String
        Dim MonitorReason As String
        Dim RRMWriter As String

    End Structure
    ''' <summary>
    ''' Lays out the main record sheet on sheet nSheet, fills it through dataload, and sends it to
    ''' fprint only when Print is True. chkEx switches the title to the extension variant; psyR
    ''' supplies all the text and coded answers.
    ''' </summary>
    Public Sub P1Print(ByVal Spread As FpSpread, ByVal psyR As clsCalculateStructure.RestraintRecord, Optional ByVal Print As Boolean = False, Optional ByVal chkEx As Boolean = False, Optional ByVal nSheet As Integer = 0)
        '양식이 오픈되어 있지않는 경우
        If Spread Is Nothing Then
            ' Spread is passed ByVal, so a control created here stays local to this call and the
            ' caller never gets it back. It is useful only together with Print = True.
            Spread = New FpSpread
            Spread.Sheets.Add(New SheetView)
            ' A fresh control has a single sheet, so any nSheet the caller passed is replaced by 0
            ' to avoid indexing past it.
            nSheet = 0
        End If

        Dim Sv As SheetView = Spread.Sheets(nSheet)
        ' Grid lines are switched off so that only the rules drawn by BorderSet show on the
        ' printout.
        Dim gl As New GridLine(GridLineType.None)
        Sv.HorizontalGridLine = gl
        Sv.VerticalGridLine = gl
        With Sv
            ' All 38 columns are 20 wide. The layout below uses rows up to 51, and the remaining
            ' rows keep the default height of 20 and stay empty.
            .RowCount = 112 ' 18 + 86 + 8
            .ColumnCount = 38
            .Columns(0, 37).Width = 20
            .Rows(0, 111).Height = 20

            ' Both title variants span rows 0–2 across all 38 columns; only the text differs, with
            ' "(연장)" marking an extension record.
            If chkEx = False Then
                CellSet(.Cells(0, 0), "격리 · 강박 기록지", 2, 2, New Font("돋움", 20, FontStyle.Bold))
                .AddSpanCell(0, 0, 3, 38)
            Else
                CellSet(.Cells(0, 0), "격리 · 강박 기록지(연장)", 2, 2, New Font("돋움", 20, FontStyle.Bold))
                .AddSpanCell(0, 0, 3, 38)
            End If

            ' Patient block, rows 4–7. The section label spans four rows in columns 0–3. The label
            ' and value spans to its right add up to 4+5+6+5+6+3+3+3+3 = 38 columns.
            CellSet(.Cells(4, 0), "환 자", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 0, 4, 4)
            CellSet(.Cells(4, 4), "차트번호", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 4, 2, 5)
            ' Each data tag repeats its label's text without clashing: CellSet puts the label in
            ' Text, and DataCellSet puts the tag in Tag, which is the only thing the lookups
            ' search.
            DataCellSet(.Cells(4, 9), "차트번호", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 9, 2, 6)
            CellSet(.Cells(4, 15), "성명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 15, 2, 5)
            DataCellSet(.Cells(4, 20), "성명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 20, 2, 6)
            CellSet(.Cells(4, 26), "나이", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 26, 2, 3)
            DataCellSet(.Cells(4, 29), "나이", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 29, 2, 3)
            CellSet(.Cells(4, 32), "성별", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 32, 2, 3)
            DataCellSet(.Cells(4, 35), "성별", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 35, 2, 3)

            CellSet(.Cells(6, 4), "진단명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(6, 4, 2, 5)
            DataCellSet(.Cells(6, 11), "진단명", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(6, 11, 2, 34)

            ' Execution block, rows 8–11. It has two rows of label/value pairs with widths
            ' 3,5,4,5,4,5,3,5 starting at column 4, which ends exactly at column 38.
            CellSet(.Cells(8, 0), "시 행", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 0, 4, 4)
            CellSet(.Cells(8, 4), "시행일시", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 4, 2, 3)
            DataCellSet(.Cells(8, 7), "시행일시", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 7, 2, 5)
            CellSet(.Cells(8, 12), "지시자", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 12, 2, 4)
            DataCellSet(.Cells(8, 16), "시행지시자", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 16, 2, 5)
            CellSet(.Cells(8, 21), "수행자", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 21, 2, 4)
            DataCellSet(.Cells(8, 25), "시행수행자", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 25, 2, 5)
            CellSet(.Cells(8, 30), "참여자1", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 30, 2, 3)
            DataCellSet(.Cells(8, 33), "시행참여자1", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 33, 2, 5)

            CellSet(.Cells(10, 4), "시행시간", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 4, 2, 3)
            DataCellSet(.Cells(10, 7), "시행시간", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 7, 2, 5)
            ' The cells beside the "서명" labels are tagged so that infosetSign can later replace
            ' them with signature images. infosetSign must be called with exactly these tag
            ' strings.
            CellSet(.Cells(10, 12), "서명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 12, 2, 4)
            DataCellSet(.Cells(10, 16), "시행지시자서명", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 16, 2, 5)
            CellSet(.Cells(10, 21), "서명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 21, 2, 4)
            DataCellSet(.Cells(10, 25), "시행수행지시자서명", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 25, 2, 5)
            CellSet(.Cells(10, 30), "참여자2", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 30, 2, 3)
            DataCellSet(.Cells(10, 33), "시행참여자2", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 33, 2, 5)

            ' Release block, rows 12–15. It repeats the execution block's geometry, and its tags
            ' differ only by the "해제" prefix that dataload uses.
            CellSet(.Cells(12, 0), "해 제", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 0, 4, 4)
            CellSet(.Cells(12, 4), "해제일시", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 4, 2, 3)
            DataCellSet(.Cells(12, 7), "해제일시", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 7, 2, 5)
            CellSet(.Cells(12, 12), "지시자", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 12, 2, 4)
            DataCellSet(.Cells(12, 16), "해제지시자", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 16, 2, 5)
            CellSet(.Cells(12, 21), "수행자", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 21, 2, 4)
            DataCellSet(.Cells(12, 25), "해제수행자", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 25, 2, 5)
            CellSet(.Cells(12, 30), "참여자1", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 30, 2, 3)
            DataCellSet(.Cells(12, 33), "해제참여자1", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 33, 2, 5)

            CellSet(.Cells(14, 4), "해제시간", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 4, 2, 3)
            DataCellSet(.Cells(14, 7), "해제시간", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 7, 2, 5)
            CellSet(.Cells(14, 12), "서명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 12, 2, 4)
            DataCellSet(.Cells(14, 16), "해제지시자서명", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 16, 2, 5)
            CellSet(.Cells(14, 21), "서명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 21, 2, 4)
            DataCellSet(.Cells(14, 25), "해제수행지시자서명", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 25, 2, 5)
            CellSet(.Cells(14, 30), "참여자2", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 30, 2, 3)
            DataCellSet(.Cells(14, 33), "해제참여자2", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 33, 2, 5)

            ' Restriction-type block, rows 16–23. Each tagged two-column cell receives a checkbox
            ' or radio image from dataload, and the untagged cell to its right carries the visible
            ' caption.
            CellSet(.Cells(16, 0), "제한의 종류", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(16, 0, 8, 4)
            DataCellSet(.Cells(16, 4), "격리", 2, 2)
            .AddSpanCell(16, 4, 1, 2)
            CellSet(.Cells(16, 6), "격리", 1, 2)
            .AddSpanCell(16, 6, 1, 2)

            DataCellSet(.Cells(17, 4), "격리주사제", 2, 2)
            .AddSpanCell(17, 4, 1, 2)
            CellSet(.Cells(17, 6), "주사제 사용 여부", 1, 2)
            .AddSpanCell(17, 6, 1, 10)

            DataCellSet(.Cells(16, 16), "강박", 2, 2)
            .AddSpanCell(16, 16, 1, 2)
            CellSet(.Cells(16, 18), "강박", 1, 2)
            .AddSpanCell(16, 18, 1, 2)
            DataCellSet(.Cells(16, 28), "격리+강박", 2, 2)
            .AddSpanCell(16, 28, 1, 2)
            CellSet(.Cells(16, 30), "격리+강박", 1, 2)
            .AddSpanCell(16, 30, 1, 5)

            DataCellSet(.Cells(17, 16), "억제대", 2, 2)
            .AddSpanCell(17, 16, 1, 2)
            CellSet(.Cells(17, 18), "억제대", 1, 2)
            .AddSpanCell(17, 18, 1, 3)

            ' The bracket cells span rows 18–19 and enclose the restraint-point options and the
            ' "기타" line beneath them.
            CellSet(.Cells(18, 16), "[", 2, 2)
            .AddSpanCell(18, 16, 2, 1)
            DataCellSet(.Cells(18, 17), "2포인트", 2, 2)
            CellSet(.Cells(18, 18), "2포인트", 1, 2)
            .AddSpanCell(18, 18, 1, 3)
            DataCellSet(.Cells(18, 21), "3포인트", 2, 2)
            CellSet(.Cells(18, 22), "3포인트", 1, 2)
            .AddSpanCell(18, 22, 1, 3)
            DataCellSet(.Cells(18, 25), "4포인트", 2, 2)
            CellSet(.Cells(18, 26), "4포인트", 1, 2)
            .AddSpanCell(18, 26, 1, 3)
            ' The tag is "5포인트" while the caption reads "5포인트이상"; dataload addresses the tag, so
            ' keep the two distinct when editing.
            DataCellSet(.Cells(18, 30), "5포인트", 2, 2)
            CellSet(.Cells(18, 31), "5포인트이상", 1, 2)
            .AddSpanCell(18, 31, 1, 6)
            CellSet(.Cells(18, 37), "]", 2, 2)
            .AddSpanCell(18, 37, 2, 1)

            DataCellSet(.Cells(19, 17), "기타", 2, 2)
            CellSet(.Cells(19, 18), "기타", 1, 2)
            .AddSpanCell(19, 18, 1, 2)
            CellSet(.Cells(19, 20), "(", 2, 2)
            ' Free-text cell for the "other" restraint option; dataload fills it from RRfield5.
            DataCellSet(.Cells(19, 21), "기타텍스트", 1, 2)
            .AddSpanCell(19, 21, 1, 14)
            CellSet(.Cells(19, 35), ")", 2, 2)

            DataCellSet(.Cells(20, 16), "보호복", 2, 2)
            .AddSpanCell(20, 16, 1, 2)
            CellSet(.Cells(20, 18), "보호복", 1, 2)
            .AddSpanCell(20, 18, 1, 3)

            DataCellSet(.Cells(21, 16), "보호조끼", 2, 2)
            .AddSpanCell(21, 16, 1, 2)
            CellSet(.Cells(21, 18), "보호조끼", 1, 2)
            .AddSpanCell(21, 18, 1, 3)

            DataCellSet(.Cells(22, 16), "강박주사제", 2, 2)
            .AddSpanCell(22, 16, 1, 2)
            CellSet(.Cells(22, 18), "주사제 사용 여부", 1, 2)
            .AddSpanCell(22, 18, 1, 7)

            CellSet(.Cells(23, 16), "※중복 선택 가능", 1, 2)
            .AddSpanCell(23, 16, 1, 9)

            ' These calls each cover a single row across a column range, drawing the horizontal
            ' rules that separate the blocks above.
            BorderSet(Sv, 3, 0, 3, 37, Nothing, False, False, False, True)
            BorderSet(Sv, 5, 4, 5, 37, Nothing, False, False, False, True)
            BorderSet(Sv, 7, 0, 7, 11, Nothing, False, False, False, True)
            BorderSet(Sv, 9, 4, 9, 33, Nothing, False, False, False, True)
            BorderSet(Sv, 11, 0, 11, 33, Nothing, False, False, False, True)
            BorderSet(Sv, 13, 4, 13, 33, Nothing, False, False, False, True)
            BorderSet(Sv, 15, 0, 15, 37, Nothing, False, False, False, True)
            BorderSet(Sv, 23, 0, 23, 37, Nothing, False, False, False, True)

            ' These calls each cover a single column down a row range, drawing the vertical rules
            ' between label and value spans; column 37 closes the right edge.
            BorderSet(Sv, 4, 0, 23, 0, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 4, 23, 4, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 9, 8, 9, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 15, 6, 15, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 20, 6, 20, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 26, 6, 26, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 29, 6, 29, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 32, 6, 32, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 35, 6, 35, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 37, 23, 37, Nothing, False, False, True, False)
            BorderSet(Sv, 8, 7, 15, 7, Nothing, True, False, False, False)
            BorderSet(Sv, 8, 12, 15, 12, Nothing, True, False, False, False)
            BorderSet(Sv, 8, 16, 15, 16, Nothing, True, False, False, False)
            BorderSet(Sv, 8, 21, 15, 21, Nothing, True, False, False, False)
            BorderSet(Sv, 8, 25, 15, 25, Nothing, True, False, False, False)
            BorderSet(Sv, 8, 30, 15, 30, Nothing, True, False, False, False)
            BorderSet(Sv, 8, 33, 15, 33, Nothing, True, False, False, False)

            ' Reasons section, rows 25–33: a tagged checkbox cell in column 1 sits beside a
            ' 34-column caption for each of the seven reasons.
            CellSet(.Cells(25, 1), "■ 격리·강박이 필요한 이유", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(25, 1, 1, 12)

            DataCellSet(.Cells(27, 1), "이유1", 1, 2)
            CellSet(.Cells(27, 2), "자살 또는 자해의 위험이 높음", 1, 2)
            .AddSpanCell(27, 2, 1, 34)

            DataCellSet(.Cells(28, 1), "이유2", 1, 2)
            CellSet(.Cells(28, 2), "폭력성이 높아 다른 사람을 해할 위험이 높음", 1, 2)
            .AddSpanCell(28, 2, 1, 34)

            DataCellSet(.Cells(29, 1), "이유3", 1, 2)
            CellSet(.Cells(29, 2), "정신적 및 신체적으로 환자 스스로의 건강을 심각하게 해할 우려가 높음", 1, 2)
            .AddSpanCell(29, 2, 1, 34)

            DataCellSet(.Cells(30, 1), "이유4", 1, 2)
            CellSet(.Cells(30, 2), "기물파손 등 병동 환경을 심각하게 훼손할 가능성이 높음", 1, 2)
            .AddSpanCell(30, 2, 1, 34)

            DataCellSet(.Cells(31, 1), "이유5", 1, 2)
            CellSet(.Cells(31, 2), "질병과 관련하여 지나친 자극을 줄여 자타해 위험성을 감소시킬 필요가 높음", 1, 2)
            .AddSpanCell(31, 2, 1, 34)

            DataCellSet(.Cells(32, 1), "이유6", 1, 2)
            CellSet(.Cells(32, 2), "환자가 스스로 충동을 조절할 수 없다고 느껴 격리를 요구", 1, 2)
            .AddSpanCell(32, 2, 1, 34)

            DataCellSet(.Cells(33, 1), "이유7", 1, 2)
            CellSet(.Cells(33, 2), "환자가 스스로 충동을 조절할 수 없다고 느껴 강박을 요구", 1, 2)
            .AddSpanCell(33, 2, 1, 34)

            CellSet(.Cells(41, 1), "■ 격리·강박이 필요한 구체적 상황(필요시 기재)", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(41, 1, 1, 20)

            CellSet(.Cells(42, 2), "※ 격리강박은 환자관리의 편의성 및 행동문제에 대한 처벌적 조치로 시행할 수 없음", 1, 2)
            .AddSpanCell(42, 2, 1, 34)

            ' The free-text situation cell spans rows 43–45 and 36 columns. It inherits the
            ' multiline, word-wrapping text type from DataCellSet, and the four BorderSet calls
            ' after it frame it.
            DataCellSet(.Cells(43, 1), "필요상황", 1, 2)
            .AddSpanCell(43, 1, 3, 36)
            BorderSet(Sv, 42, 1, 42, 36, Nothing, False, False, False, True)
            BorderSet(Sv, 43, 1, 45, 1, Nothing, True, False, False, False)
            BorderSet(Sv, 43, 37, 45, 37, Nothing, True, False, False, False)
            BorderSet(Sv, 45, 1, 45, 36, Nothing, False, False, False, True)

            ' Extension section, rows 47–51: a heading, a note row with a rule under it, and a
            ' framed three-row free-text cell tagged "연장이유".
            CellSet(.Cells(47, 1), "■ 격리·강박을 연장하는 이유 및 기록", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(47, 1, 1, 20)
            CellSet(.Cells(48, 2), "※ 1회 처방기준시간을 초과하여 연장하는 경우 이유 및 지시자, 수행자, 시행·해제 시간 등 기록", 1, 2)
            .AddSpanCell(48, 2, 1, 34)

            DataCellSet(.Cells(49, 1), "연장이유", 1, 2)
            .AddSpanCell(49, 1, 3, 36)
            BorderSet(Sv, 48, 1, 48, 36, Nothing, False, False, False, True)
            BorderSet(Sv, 49, 1, 51, 1, Nothing, True, False, False, False)
            BorderSet(Sv, 49, 37, 51, 37, Nothing, True, False, False, False)
            BorderSet(Sv, 51, 1, 51, 36, Nothing, False, False, False, True)
        End With

        ' dataload has to run after the layout, because it finds every target cell by the tags set
        ' above. Calling it first would leave the lookups with no tagged cell to write to.
        dataload(Spread, psyR, nSheet)

        If Print = True Then
            fprint(Spread, Sv, True)
        End If
    End Sub
    ''' <summary>
    ''' Builds the monitoring sheet. With a record key it queries the monitoring rows and lays out
    ''' one two-row entry per row; without a key it writes only the two title rows. It prints
    ''' through sPrint when Print is True.
    ''' </summary>
    Public Sub P2Print(ByVal Spread As FpSpread, Optional ByVal psyRM As clsCalculateStructure.RestraintRecordMonitoring = Nothing, Optional ByVal Print As Boolean = False, Optional ByVal nSheet As Integer = 1)
        '양식이 오픈되어 있지않는 경우
        If Spread Is Nothing Then
            Spread = New FpSpread
            Spread.Sheets.Add(New SheetView)
            ' As in P1Print, a newly created control has only sheet 0, so the default nSheet of 1
            ' is overridden.
            nSheet = 0
        End If
        Dim Sv As SheetView = Spread.Sheets(nSheet)
        Dim gl As New GridLine(GridLineType.None)
        Sv.HorizontalGridLine = gl
        Sv.VerticalGridLine = gl
        With Sv
            ' The table branch runs only when RRM_auto is non-empty; the query itself filters on
            ' RRM_rrauto.
            If psyRM.RRM_auto <> "" Then

                Dim SQL As String = ""
                Dim dt As DataTable
                ' Rows with rrm_dc equal to '1' are excluded and the rest are ordered by rrm_auto.
                ' A Nothing key becomes an empty string before EscapeString is applied.
                SQL = " SELECT * FROM restraintmonitoring WHERE rrm_rrauto = '" & MySqlHelper.EscapeString(If(psyRM.RRM_rrauto, "")) & "' AND rrm_dc <> '1' order by rrm_auto "

                dt = My_SELECT(myCon, SQL, WSREC.DBDir)

                Dim strt As Integer
                Dim count As Integer        '라인 숫자
                Dim lph(0 To dt.Rows.Count - 1) As Integer
                Dim strTime As String
                Dim line As Integer = 3
                Dim strgubun As String

                count = dt.Rows.Count
                ' Entries start at row 3, after the title, note and heading rows. The row count
                ' set below is 3 plus two per entry, so 4 entries give 11 rows, with entries
                ' starting on rows 3, 5, 7 and 9.
                strt = 3

                '기본 2칼럼 생성
                .RowCount = 3 + count * 2
                .ColumnCount = 38
                .Columns(0, 37).Width = 20

                CellSet(.Cells(0, 0), "■ 격리 · 강박 모니터링(간호기록지에 기록 가능)", 1, 2, New Font("돋움", 10, FontStyle.Bold))
                .AddSpanCell(0, 0, 1, 38)
                CellSet(.Cells(1, 0), "※ 간호사정 실시 시간 및 혈액순환상태, 활력증후, 사지운동, 정서적 상태 확인 등 조치 내역 기록", 1, 2, New Font("돋움", 10, FontStyle.Regular))
                .AddSpanCell(1, 0, 1, 38)

                ' Heading widths 4, 3, 25, 3 and 3 add up to the 38 columns; the data cells in the
                ' loop reuse the same column starts.
                CellSet(.Cells(2, 0), "날짜", 2, 2, New Font("돋움", 10, FontStyle.Bold))
                .AddSpanCell(2, 0, 1, 4)
                CellSet(.Cells(2, 4), "시간", 2, 2, New Font("돋움", 10, FontStyle.Bold))
                .AddSpanCell(2, 4, 1, 3)
                CellSet(.Cells(2, 7), "사유 및 내용", 2, 2, New Font("돋움", 10, FontStyle.Bold))
                .AddSpanCell(2, 7, 1, 25)
                CellSet(.Cells(2, 32), "담당", 2, 2, New Font("돋움", 10, FontStyle.Bold))
                .AddSpanCell(2, 32, 1, 3)
                CellSet(.Cells(2, 35), "서명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
                .AddSpanCell(2, 35, 1, 3)
                BorderSet(Sv, 1, 0, 1, 37, Nothing, False, False, False, True)
                BorderSet(Sv, 2, 0, 2, 37, Nothing, False, False, False, True)
                BorderSet(Sv, 2, 0, 2, 0, Nothing, True, False, False, False)
                BorderSet(Sv, 2, 4, 2, 4, Nothing, True, False, False, False)
                BorderSet(Sv, 2, 7, 2, 7, Nothing, True, False, False, False)
                BorderSet(Sv, 2, 32, 2, 32, Nothing, True, False, False, False)
                BorderSet(Sv, 2, 35, 2, 35, Nothing, True, False, False, False)
                BorderSet(Sv, 2, 37, 2, 37, Nothing, False, False, True, False)

                ' z runs from 3 to count + 2. z - 3 is the zero-based DataTable row and z - 2 is
                ' the one-based tag suffix. With zero rows the loop body never runs and only the
                ' headings remain.
                For z As Integer = strt To count + 2
                    ' Tags such as "날짜1" and "사유1" follow the same one-based numbering that
                    ' dataload2 uses to address these cells.
                    DataCellSet(.Cells(line, 0), "날짜" & z - 2, 2, 2, New Font("돋움", 10, FontStyle.Regular))
                    .AddSpanCell(line, 0, 2, 4)
                    DataCellSet(.Cells(line, 4), "시간" & z - 2, 2, 2, New Font("돋움", 10, FontStyle.Regular))
                    .AddSpanCell(line, 4, 2, 3)
                    DataCellSet(.Cells(line, 7), "사유" & z - 2, 1, 2, New Font("돋움", 10, FontStyle.Regular))
                    .AddSpanCell(line, 7, 2, 25)
                    DataCellSet(.Cells(line, 32), "담당" & z - 2, 2, 2, New Font("돋움", 10, FontStyle.Regular))
                    .AddSpanCell(line, 32, 2, 3)
                    DataCellSet(.Cells(line, 35), "서명" & z - 2, 2, 2, New Font("돋움", 10, FontStyle.Regular))
                    .AddSpanCell(line, 35, 2, 3)

                    ' The rules are redrawn for each entry at its first row, so every two-row
                    ' entry gets its own separators and right edge.
                    BorderSet(Sv, line, 0, line, 37, Nothing, False, False, False, True)
                    BorderSet(Sv, line, 0, line, 0, Nothing, True, False, False, False)
                    BorderSet(Sv, line, 0, line, 0, Nothing, True, False, False, False)
                    BorderSet(Sv, line, 4, line, 4, Nothing, True, False, False, False)
                    BorderSet(Sv, line, 7, line, 7, Nothing, True, False, False, False)
                    BorderSet(Sv, line, 32, line, 32, Nothing, True, False, False, False)
                    BorderSet(Sv, line, 35, line, 35, Nothing, True, False, False, False)
                    BorderSet(Sv, line, 37, line, 37, Nothing, False, False, True, False)

                    '시간포맷(23:00)
                    Dim timeonly As Projection(Of String, String) =
                        Function(t)
                            ' Empty text stays empty; otherwise the result is the first two
                            ' characters, a colon and the next two, so "0930" becomes "09:30".
                            If t = "" Then Return ""
                            Return Strings.Left(t, 2) & ":" & Mid(t, 3, 2)
                        End Function

                    ' The reason text is kept in strgubun because it fills the content column and
                    ' also drives the row-height calculation below.
                    strgubun = dt.Rows(z - 3)("rrm_sayu")
                    strTime = dt.Rows(z - 3)("rrm_wrtime")
                    ' The signature value is written into the psyRM field and overwritten on each
                    ' row, so after the loop it holds the last row's value.
                    psyRM.RRM_writerSign = dt.Rows(z - 3)("rrm_writersign")

                    '-------------------데이터 출력-------------------
                    CellX(Sv, line, 0).Value = dt.Rows(z - 3)("rrm_etc1")

                    ' Entry values are written straight to cells by row and column rather than
                    ' through the tags; the time column goes through timeonly.
                    CellX(Sv, line, 4).Value = timeonly(dt.Rows(z - 3)("rrm_wrtime"))

                    CellX(Sv, line, 7).Value = strgubun

                    CellX(Sv, line, 32).Value = dt.Rows(z - 3)("rrm_writer")
                    Dim siSign As Image


                    ' A non-zero Length counts as True, so an empty signature string skips image
                    ' loading and leaves the cell as text.
                    If psyRM.RRM_writerSign.Length Then
                        siSign = cspModCommon.modCommon.ImgLoad(psyRM.RRM_writerSign)
                        If siSign IsNot Nothing Then
                            ' If ImgLoad returns Nothing, the signature cell keeps its empty text
                            ' cell type.
                            Sv.Cells(line, 35).Value = siSign
                            ' Stretch makes the signature image fill the merged three-column,
                            ' two-row cell.
                            Sv.Cells(line, 35).CellType = New ImageCellType With {.Style = FarPoint.Win.RenderStyle.Stretch}

                        End If

                    End If

                    '-------------------행높이 조절-------------------
                    Dim LineCount As Integer
                    Dim stringLength As Integer
                    ' Starts from the number of pieces the reason text breaks into at line breaks;
                    ' Nothing counts as one line.
                    LineCount = If(strgubun Is Nothing, 1, strgubun.Split(vbCrLf).Count)
                    ' Integer division estimates wrapped lines at 33 characters each. For a
                    ' 70-character text without breaks this gives 70 \ 33 = 2.
                    stringLength = Len(strgubun) \ 33
                    ' When the estimate exceeds the explicit line count, it becomes one plus the
                    ' estimate. In the 70-character case LineCount becomes 3, and the row height
                    ' below becomes 45.
                    If LineCount < stringLength Then
                        LineCount = 1
                        LineCount += stringLength
                    End If
                    ' Only the entry's first row is resized; its second row keeps its height.
                    .Rows(line).Height = 15 * LineCount
                    line += 2
                    DoEvents(50)
                Next

            Else
                ' Without a record key the sheet holds only the title and the note line, with no
                ' heading row or entries.
                .RowCount = 5
                .ColumnCount = 38
                .Columns(0, 37).Width = 20
                .Rows(0, 4).Height = 20

                CellSet(.Cells(0, 0), "■ 격리 · 강박 모니터링(간호기록지에 기록 가능)", 1, 2, New Font("돋움", 10, FontStyle.Bold))
                .AddSpanCell(0, 0, 1, 38)
                CellSet(.Cells(1, 0), "※ 간호사정 실시 시간 및 혈액순환상태, 활력증후, 사지운동, 정서적 상태 확인 등 조치 내역 기록", 1, 2, New Font("돋움", 10, FontStyle.Regular))
                .AddSpanCell(1, 0, 1, 38)
            End If

        End With

        ' sPrint prints the active sheet of this control, not necessarily sheet nSheet.
        If Print = True Then
            sPrint(Spread)
        End If
    End Sub
    ''' <summary>
    ''' Lays out the main record on sheet 0, fills it from psyR and prints it, then prints spread2,
    ''' which is expected to already hold the monitoring sheet. spread2 must not be Nothing, because
    ''' sPrint reads its ActiveSheet.
    ''' </summary>
    Public Sub PrintLoad(ByVal Spread As FpSpread, ByVal spread2 As FpSpread, Optional ByVal psyR As clsCalculateStructure.RestraintRecord = Nothing, Optional ByVal chkEx As Boolean = False)

        ' nSheet is never assigned anything except 0, so this routine always works on the first
        ' sheet.
        Dim nSheet As Integer
        If Spread Is Nothing Then
            Spread = New FpSpread
            Spread.Sheets.Add(New SheetView)
            nSheet = 0
        End If
        Dim Sv As SheetView = Spread.Sheets(nSheet)
        Dim gl As New GridLine(GridLineType.None)
        Sv.HorizontalGridLine = gl
        Sv.VerticalGridLine = gl

        With Sv
            ' The layout matches P1Print up to the situation heading; from row 43 onward the
            ' free-text cells are taller and the extension section starts two rows lower.
            .RowCount = 112 ' 18 + 86 + 8
            .ColumnCount = 38
            .Columns(0, 37).Width = 20
            .Rows(0, 111).Height = 20
            If chkEx = False Then
                CellSet(.Cells(0, 0), "격리 · 강박 기록지", 2, 2, New Font("돋움", 20, FontStyle.Bold))
                .AddSpanCell(0, 0, 3, 38)
            Else
                CellSet(.Cells(0, 0), "격리 · 강박 기록지(연장)", 2, 2, New Font("돋움", 20, FontStyle.Bold))
                .AddSpanCell(0, 0, 3, 38)
            End If

            CellSet(.Cells(4, 0), "환 자", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 0, 4, 4)
            CellSet(.Cells(4, 4), "차트번호", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 4, 2, 5)
            DataCellSet(.Cells(4, 9), "차트번호", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 9, 2, 6)
            CellSet(.Cells(4, 15), "성명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 15, 2, 5)
            DataCellSet(.Cells(4, 20), "성명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 20, 2, 6)
            CellSet(.Cells(4, 26), "나이", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 26, 2, 3)
            DataCellSet(.Cells(4, 29), "나이", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 29, 2, 3)
            CellSet(.Cells(4, 32), "성별", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 32, 2, 3)
            DataCellSet(.Cells(4, 35), "성별", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(4, 35, 2, 3)

            CellSet(.Cells(6, 4), "진단명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(6, 4, 2, 5)
            DataCellSet(.Cells(6, 11), "진단명", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(6, 11, 2, 34)

            CellSet(.Cells(8, 0), "시 행", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 0, 4, 4)
            CellSet(.Cells(8, 4), "시행일시", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 4, 2, 3)
            DataCellSet(.Cells(8, 7), "시행일시", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 7, 2, 5)
            CellSet(.Cells(8, 12), "지시자", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 12, 2, 4)
            DataCellSet(.Cells(8, 16), "시행지시자", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 16, 2, 5)
            CellSet(.Cells(8, 21), "수행자", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 21, 2, 4)
            DataCellSet(.Cells(8, 25), "시행수행자", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 25, 2, 5)
            CellSet(.Cells(8, 30), "참여자1", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 30, 2, 3)
            DataCellSet(.Cells(8, 33), "시행참여자1", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(8, 33, 2, 5)

            CellSet(.Cells(10, 4), "시행시간", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 4, 2, 3)
            DataCellSet(.Cells(10, 7), "시행시간", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 7, 2, 5)
            CellSet(.Cells(10, 12), "서명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 12, 2, 4)
            DataCellSet(.Cells(10, 16), "시행지시자서명", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 16, 2, 5)
            CellSet(.Cells(10, 21), "서명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 21, 2, 4)
            DataCellSet(.Cells(10, 25), "시행수행지시자서명", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 25, 2, 5)
            CellSet(.Cells(10, 30), "참여자2", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 30, 2, 3)
            DataCellSet(.Cells(10, 33), "시행참여자2", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(10, 33, 2, 5)

            CellSet(.Cells(12, 0), "해 제", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 0, 4, 4)
            CellSet(.Cells(12, 4), "해제일시", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 4, 2, 3)
            DataCellSet(.Cells(12, 7), "해제일시", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 7, 2, 5)
            CellSet(.Cells(12, 12), "지시자", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 12, 2, 4)
            DataCellSet(.Cells(12, 16), "해제지시자", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 16, 2, 5)
            CellSet(.Cells(12, 21), "수행자", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 21, 2, 4)
            DataCellSet(.Cells(12, 25), "해제수행자", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 25, 2, 5)
            CellSet(.Cells(12, 30), "참여자1", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 30, 2, 3)
            DataCellSet(.Cells(12, 33), "해제참여자1", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(12, 33, 2, 5)

            CellSet(.Cells(14, 4), "해제시간", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 4, 2, 3)
            DataCellSet(.Cells(14, 7), "해제시간", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 7, 2, 5)
            CellSet(.Cells(14, 12), "서명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 12, 2, 4)
            DataCellSet(.Cells(14, 16), "해제지시자서명", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 16, 2, 5)
            CellSet(.Cells(14, 21), "서명", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 21, 2, 4)
            DataCellSet(.Cells(14, 25), "해제수행지시자서명", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 25, 2, 5)
            CellSet(.Cells(14, 30), "참여자2", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 30, 2, 3)
            DataCellSet(.Cells(14, 33), "해제참여자2", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(14, 33, 2, 5)

            CellSet(.Cells(16, 0), "제한의 종류", 2, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(16, 0, 8, 4)
            DataCellSet(.Cells(16, 4), "격리", 2, 2)
            .AddSpanCell(16, 4, 1, 2)
            CellSet(.Cells(16, 6), "격리", 1, 2)
            .AddSpanCell(16, 6, 1, 2)

            DataCellSet(.Cells(17, 4), "격리주사제", 2, 2)
            .AddSpanCell(17, 4, 1, 2)
            CellSet(.Cells(17, 6), "주사제 사용 여부", 1, 2)
            .AddSpanCell(17, 6, 1, 10)

            DataCellSet(.Cells(16, 16), "강박", 2, 2)
            .AddSpanCell(16, 16, 1, 2)
            CellSet(.Cells(16, 18), "강박", 1, 2)
            .AddSpanCell(16, 18, 1, 2)
            DataCellSet(.Cells(16, 28), "격리+강박", 2, 2)
            .AddSpanCell(16, 28, 1, 2)
            CellSet(.Cells(16, 30), "격리+강박", 1, 2)
            .AddSpanCell(16, 30, 1, 5)

            DataCellSet(.Cells(17, 16), "억제대", 2, 2)
            .AddSpanCell(17, 16, 1, 2)
            CellSet(.Cells(17, 18), "억제대", 1, 2)
            .AddSpanCell(17, 18, 1, 3)

            CellSet(.Cells(18, 16), "[", 2, 2)
            .AddSpanCell(18, 16, 2, 1)
            DataCellSet(.Cells(18, 17), "2포인트", 2, 2)
            CellSet(.Cells(18, 18), "2포인트", 1, 2)
            .AddSpanCell(18, 18, 1, 3)
            DataCellSet(.Cells(18, 21), "3포인트", 2, 2)
            CellSet(.Cells(18, 22), "3포인트", 1, 2)
            .AddSpanCell(18, 22, 1, 3)
            DataCellSet(.Cells(18, 25), "4포인트", 2, 2)
            CellSet(.Cells(18, 26), "4포인트", 1, 2)
            .AddSpanCell(18, 26, 1, 3)
            DataCellSet(.Cells(18, 30), "5포인트", 2, 2)
            CellSet(.Cells(18, 31), "5포인트이상", 1, 2)
            .AddSpanCell(18, 31, 1, 6)
            CellSet(.Cells(18, 37), "]", 2, 2)
            .AddSpanCell(18, 37, 2, 1)

            DataCellSet(.Cells(19, 17), "기타", 2, 2)
            CellSet(.Cells(19, 18), "기타", 1, 2)
            .AddSpanCell(19, 18, 1, 2)
            CellSet(.Cells(19, 20), "(", 2, 2)
            DataCellSet(.Cells(19, 21), "기타텍스트", 1, 2)
            .AddSpanCell(19, 21, 1, 14)
            CellSet(.Cells(19, 35), ")", 2, 2)

            DataCellSet(.Cells(20, 16), "보호복", 2, 2)
            .AddSpanCell(20, 16, 1, 2)
            CellSet(.Cells(20, 18), "보호복", 1, 2)
            .AddSpanCell(20, 18, 1, 3)

            DataCellSet(.Cells(21, 16), "보호조끼", 2, 2)
            .AddSpanCell(21, 16, 1, 2)
            CellSet(.Cells(21, 18), "보호조끼", 1, 2)
            .AddSpanCell(21, 18, 1, 3)

            DataCellSet(.Cells(22, 16), "강박주사제", 2, 2)
            .AddSpanCell(22, 16, 1, 2)
            CellSet(.Cells(22, 18), "주사제 사용 여부", 1, 2)
            .AddSpanCell(22, 18, 1, 7)

            CellSet(.Cells(23, 16), "※중복 선택 가능", 1, 2)
            .AddSpanCell(23, 16, 1, 9)

            BorderSet(Sv, 3, 0, 3, 37, Nothing, False, False, False, True)
            BorderSet(Sv, 5, 4, 5, 37, Nothing, False, False, False, True)
            BorderSet(Sv, 7, 0, 7, 11, Nothing, False, False, False, True)
            BorderSet(Sv, 9, 4, 9, 33, Nothing, False, False, False, True)
            BorderSet(Sv, 11, 0, 11, 33, Nothing, False, False, False, True)
            BorderSet(Sv, 13, 4, 13, 33, Nothing, False, False, False, True)
            BorderSet(Sv, 15, 0, 15, 37, Nothing, False, False, False, True)
            BorderSet(Sv, 23, 0, 23, 37, Nothing, False, False, False, True)

            BorderSet(Sv, 4, 0, 23, 0, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 4, 23, 4, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 9, 8, 9, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 15, 6, 15, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 20, 6, 20, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 26, 6, 26, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 29, 6, 29, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 32, 6, 32, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 35, 6, 35, Nothing, True, False, False, False)
            BorderSet(Sv, 4, 37, 23, 37, Nothing, False, False, True, False)
            BorderSet(Sv, 8, 7, 15, 7, Nothing, True, False, False, False)
            BorderSet(Sv, 8, 12, 15, 12, Nothing, True, False, False, False)
            BorderSet(Sv, 8, 16, 15, 16, Nothing, True, False, False, False)
            BorderSet(Sv, 8, 21, 15, 21, Nothing, True, False, False, False)
            BorderSet(Sv, 8, 25, 15, 21, Nothing, True, False, False, False)
            BorderSet(Sv, 8, 30, 15, 30, Nothing, True, False, False, False)
            BorderSet(Sv, 8, 33, 15, 33, Nothing, True, False, False, False)

            CellSet(.Cells(25, 1), "■ 격리·강박이 필요한 이유", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(25, 1, 1, 12)

            DataCellSet(.Cells(27, 1), "이유1", 1, 2)
            CellSet(.Cells(27, 2), "자살 또는 자해의 위험이 높음", 1, 2)
            .AddSpanCell(27, 2, 1, 34)

            DataCellSet(.Cells(28, 1), "이유2", 1, 2)
            CellSet(.Cells(28, 2), "폭력성이 높아 다른 사람을 해할 위험이 높음", 1, 2)
            .AddSpanCell(28, 2, 1, 34)

            DataCellSet(.Cells(29, 1), "이유3", 1, 2)
            CellSet(.Cells(29, 2), "정신적 및 신체적으로 환자 스스로의 건강을 심각하게 해할 우려가 높음", 1, 2)
            .AddSpanCell(29, 2, 1, 34)

            DataCellSet(.Cells(30, 1), "이유4", 1, 2)
            CellSet(.Cells(30, 2), "기물파손 등 병동 환경을 심각하게 훼손할 가능성이 높음", 1, 2)
            .AddSpanCell(30, 2, 1, 34)

            DataCellSet(.Cells(31, 1), "이유5", 1, 2)
            CellSet(.Cells(31, 2), "질병과 관련하여 지나친 자극을 줄여 자타해 위험성을 감소시킬 필요가 높음", 1, 2)
            .AddSpanCell(31, 2, 1, 34)

            DataCellSet(.Cells(32, 1), "이유6", 1, 2)
            CellSet(.Cells(32, 2), "환자가 스스로 충동을 조절할 수 없다고 느껴 격리를 요구", 1, 2)
            .AddSpanCell(32, 2, 1, 34)

            DataCellSet(.Cells(33, 1), "이유7", 1, 2)
            CellSet(.Cells(33, 2), "환자가 스스로 충동을 조절할 수 없다고 느껴 강박을 요구", 1, 2)
            .AddSpanCell(33, 2, 1, 34)

            CellSet(.Cells(41, 1), "■ 격리·강박이 필요한 구체적 상황(필요시 기재)", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(41, 1, 1, 20)

            CellSet(.Cells(42, 2), "※ 격리강박은 환자관리의 편의성 및 행동문제에 대한 처벌적 조치로 시행할 수 없음", 1, 2)
            .AddSpanCell(42, 2, 1, 34)

            DataCellSet(.Cells(43, 1), "필요상황", 1, 2)
            ' The situation text here spans five rows (43–47), compared with three in P1Print,
            ' which leaves more room for wrapped text.
            .AddSpanCell(43, 1, 5, 36)

            ' The extension section moves to rows 49–55, with its text cell spanning five rows
            ' from row 51.
            CellSet(.Cells(49, 1), "■ 격리·강박을 연장하는 이유 및 기록", 1, 2, New Font("돋움", 10, FontStyle.Bold))
            .AddSpanCell(49, 1, 1, 20)
            CellSet(.Cells(50, 2), "※ 1회 처방기준시간을 초과하여 연장하는 경우 이유 및 지시자, 수행자, 시행·해제 시간 등 기록", 1, 2)
            .AddSpanCell(50, 2, 1, 34)

            DataCellSet(.Cells(51, 1), "연장이유", 1, 2)
            .AddSpanCell(51, 1, 5, 36)

            ' These frame the two five-row text cells with rules above, below and on both sides.
            BorderSet(Sv, 42, 1, 42, 36, Nothing, False, False, False, True)
            BorderSet(Sv, 43, 1, 47, 1, Nothing, True, False, False, False)
            BorderSet(Sv, 43, 37, 47, 37, Nothing, True, False, False, False)
            BorderSet(Sv, 47, 1, 47, 36, Nothing, False, False, False, True)

            BorderSet(Sv, 50, 1, 50, 36, Nothing, False, False, False, True)
            BorderSet(Sv, 51, 1, 55, 1, Nothing, True, False, False, False)
            BorderSet(Sv, 51, 37, 55, 37, Nothing, True, False, False, False)
            BorderSet(Sv, 55, 1, 55, 36, Nothing, False, False, False, True)
        End With

        ' No sheet index is passed, so dataload uses its default of 0, which matches the sheet
        ' laid out above.
        dataload(Spread, psyR)
        fprint(Spread, Sv, True)
        ' Printing happens unconditionally here, first the record sheet and then the monitoring
        ' control.
        sPrint(spread2)

    End Sub

    ''' <summary>
    ''' Prints the active sheet of sprObj with a two-line page header repeating the monitoring title
    ''' and note, shrunk to fit one page wide.
    ''' </summary>
    Private Sub sPrint(ByVal sprObj As FpSpread)
        Dim PrintInfo As PrintInfo = sprObj.ActiveSheet.PrintInfo
        Dim rowHeaderTitle As String = ""
        Dim timeTitle As String = ""

        rowHeaderTitle = "  ■ 격리·강박 모니터링(간호기록지에 기록 가능)"
        timeTitle = "     ※ 간호사정 실시 시간 및 혈액순환상태, 활력증후, 사지운동, 정서적 상태 확인 등 조치 내역 기록"

        ' Spread header codes: /l aligns left, /fn and /fz set the font name and size, /fb1 and
        ' /fb0 turn bold on and off, /fu0 turns underline off, and /n starts the second header
        ' line.
        PrintInfo.Header = "/l/fn""돋움""/fz""10""/fb1/fu0" & rowHeaderTitle & "/n/l/fb0" & _
                        timeTitle

        PrintInfo.Centering = Centering.Horizontal
        PrintInfo.Orientation = PrintOrientation.Portrait
        PrintInfo.PrintType = PrintType.All
        PrintInfo.ShowBorder = True
        PrintInfo.ShowColor = True

        PrintInfo.Margin.Bottom = 20
        PrintInfo.Margin.Left = 10
        PrintInfo.Margin.Right = 0
        PrintInfo.Margin.Top = 10

        Dim rules As SmartPrintRulesCollection = New SmartPrintRulesCollection()
        ' The scale rule starts at 1.0 and steps down by 0.01, to no lower than 0.2, while fitting
        ' the pages-wide limit below.
        rules.Add(New ScaleRule(ResetOption.All, 1.0, 0.2, 0.01))
        PrintInfo.SmartPrintRules = rules

        PrintInfo.SmartPrintPagesWide = 1 '너비 페이지 
        ' The page height limit is set so high that only the one-page width effectively drives the
        ' scaling.
        PrintInfo.SmartPrintPagesTall = 1500

        PrintInfo.UseSmartPrint = True
        PrintInfo.Preview = False


        ' Sheet index 0 is passed to SafePrint regardless of which sheet is active.
        sprObj.SafePrint(sprObj, 0)
    End Sub

    ''' <summary>
    ''' Copies one clsCalculateStructure.RestraintRecord into the tagged cells of a record sheet.
    ''' Text fields go through InfoSet, coded answers become checkbox or radio images through
    ''' infosetimg, and form-level signature images go through infosetSign. All target tags must
    ''' already exist from the layout routines.
    ''' </summary>
    Private Sub dataload(ByVal spread As FpSpread, Optional ByVal RR As clsCalculateStructure.RestraintRecord = Nothing, Optional ByVal nSheet As Integer = 0)
        Dim Sv As SheetView = spread.Sheets(nSheet)


        InfoSet(Sv, "차트번호") = RR.Chart
        InfoSet(Sv, "성명") = RR.SuName
        InfoSet(Sv, "나이") = RR.Age
        InfoSet(Sv, "성별") = RR.Sex
        InfoSet(Sv, "진단명") = RR.Diagnosis

        '시행 사이드
        InfoSet(Sv, "시행일시") = RR.efYmd
        InfoSet(Sv, "시행지시자") = RR.efindicator
        InfoSet(Sv, "시행수행자") = RR.efperformer
        InfoSet(Sv, "시행참여자1") = RR.efparticipant1
        InfoSet(Sv, "시행참여자2") = RR.efparticipant2
        ' Times are stored as digits and shown as HH:MM, so "1405" prints as "14:05"; an empty
        ' time clears the cell.
        If RR.efTime = "" Then
            InfoSet(Sv, "시행시간") = ""
        Else
            InfoSet(Sv, "시행시간") = Strings.Left(RR.efTime, 2) & ":" & Mid(RR.efTime, 3, 2)
        End If
        ' Signature cells are only touched when the form field holds an image; otherwise they keep
        ' their empty text.
        If Not efisign Is Nothing Then
            infosetSign(Sv, "시행지시자서명", "efisign", efisign) = True
        End If
        If Not efpSign Is Nothing Then
            infosetSign(Sv, "시행수행지시자서명", "efpsign", efpSign) = True
        End If

        '해제시이드
        InfoSet(Sv, "해제일시") = RR.releaseYmd
        InfoSet(Sv, "해제지시자") = RR.rlindicator
        InfoSet(Sv, "해제수행자") = RR.rlperformer
        InfoSet(Sv, "해제참여자1") = RR.rlparticipant1
        InfoSet(Sv, "해제참여자2") = RR.rlparticipant2
        If RR.releaseTime = "" Then
            InfoSet(Sv, "해제시간") = ""
        Else
            InfoSet(Sv, "해제시간") = Strings.Left(RR.releaseTime, 2) & ":" & Mid(RR.releaseTime, 3, 2)
        End If
        If Not RliSign Is Nothing Then
            infosetSign(Sv, "해제지시자서명", "RliSign", RliSign) = True
        End If
        If Not RlpSign Is Nothing Then
            infosetSign(Sv, "해제수행지시자서명", "RlpSign", RlpSign) = True
        End If
        '격리강박선택
        If RR.RRfield1 = "1" Then
            ' RRfield1 values "1", "2" and "3" mark seclusion, restraint, or both as the selected
            ' radio. Any other value, including Nothing, leaves all three cells without an image.
            infosetimg(Sv, "격리", "chkradio1") = True
            infosetimg(Sv, "강박", "chkradio0") = True
            infosetimg(Sv, "격리+강박", "chkradio0") = True
        ElseIf RR.RRfield1 = "2" Then
            infosetimg(Sv, "격리", "chkradio0") = True
            infosetimg(Sv, "강박", "chkradio1") = True
            infosetimg(Sv, "격리+강박", "chkradio0") = True
        ElseIf RR.RRfield1 = "3" Then
            infosetimg(Sv, "격리", "chkradio0") = True
            infosetimg(Sv, "강박", "chkradio0") = True
            infosetimg(Sv, "격리+강박", "chkradio1") = True
        End If
        '격리주사제
        If RR.RRfield2 = "1" Then
            ' For the checkbox fields, only the exact text "1" produces a ticked box; any other
            ' value, Nothing included, produces the empty box image.
            infosetimg(Sv, "격리주사제", "chkmini1") = True
        Else
            infosetimg(Sv, "격리주사제", "chkmini0") = True
        End If
        '억제대
        If RR.RRfield3 = "1" Then
            infosetimg(Sv, "억제대", "chkmini1") = True
        Else
            infosetimg(Sv, "억제대", "chkmini0") = True
        End If
        '포인트선택
        Select Case RR.RRfield4
            ' RRfield4 "1" to "5" selects 2, 3, 4, or 5-or-more points, or other, as the single
            ' filled radio. A value outside that range leaves all five cells blank.
            Case "1"
                infosetimg(Sv, "2포인트", "chkradio1") = True
                infosetimg(Sv, "3포인트", "chkradio0") = True
                infosetimg(Sv, "4포인트", "chkradio0") = True
                infosetimg(Sv, "5포인트", "chkradio0") = True
                infosetimg(Sv, "기타", "chkradio0") = True
            Case "2"
                infosetimg(Sv, "2포인트", "chkradio0") = True
                infosetimg(Sv, "3포인트", "chkradio1") = True
                infosetimg(Sv, "4포인트", "chkradio0") = True
                infosetimg(Sv, "5포인트", "chkradio0") = True
                infosetimg(Sv, "기타", "chkradio0") = True
            Case "3"
                infosetimg(Sv, "2포인트", "chkradio0") = True
                infosetimg(Sv, "3포인트", "chkradio0") = True
                infosetimg(Sv, "4포인트", "chkradio1") = True
                infosetimg(Sv, "5포인트", "chkradio0") = True
                infosetimg(Sv, "기타", "chkradio0") = True
            Case "4"
                infosetimg(Sv, "2포인트", "chkradio0") = True
                infosetimg(Sv, "3포인트", "chkradio0") = True
                infosetimg(Sv, "4포인트", "chkradio0") = True
                infosetimg(Sv, "5포인트", "chkradio1") = True
                infosetimg(Sv, "기타", "chkradio0") = True
            Case "5"
                infosetimg(Sv, "2포인트", "chkradio0") = True
                infosetimg(Sv, "3포인트", "chkradio0") = True
                infosetimg(Sv, "4포인트", "chkradio0") = True
                infosetimg(Sv, "5포인트", "chkradio0") = True
                infosetimg(Sv, "기타", "chkradio1") = True
        End Select
        InfoSet(Sv, "기타텍스트") = RR.RRfield5
        '보호복
        If RR.RRfield6 = "1" Then
            infosetimg(Sv, "보호복", "chkmini1") = True
        Else
            infosetimg(Sv, "보호복", "chkmini0") = True
        End If
        '보호조끼
        If RR.RRfield7 = "1" Then
            infosetimg(Sv, "보호조끼", "chkmini1") = True
        Else
            infosetimg(Sv, "보호조끼", "chkmini0") = True
        End If
        '강박주사제
        If RR.RRfield8 = "1" Then
            infosetimg(Sv, "강박주사제", "chkmini1") = True
        Else
            infosetimg(Sv, "강박주사제", "chkmini0") = True
        End If
        '이유1
        If RR.RRfield9 = "1" Then
            infosetimg(Sv, "이유1", "chkmini1") = True
        Else
            infosetimg(Sv, "이유1", "chkmini0") = True
        End If
        '이유2
        If RR.RRfield10 = "1" Then
            infosetimg(Sv, "이유2", "chkmini1") = True
        Else
            infosetimg(Sv, "이유2", "chkmini0") = True
        End If
        '이유3
        If RR.RRfield11 = "1" Then
            infosetimg(Sv, "이유3", "chkmini1") = True
        Else
            infosetimg(Sv, "이유3", "chkmini0") = True
        End If
        '이유4
        If RR.RRfield12 = "1" Then
            infosetimg(Sv, "이유4", "chkmini1") = True
        Else
            infosetimg(Sv, "이유4", "chkmini0") = True
        End If
        '이유5
        If RR.RRfield13 = "1" Then
            infosetimg(Sv, "이유5", "chkmini1") = True
        Else
            infosetimg(Sv, "이유5", "chkmini0") = True
        End If
        '이유6
        If RR.RRfield17 = "1" Then
            ' The mapping here is not sequential: reason 6 reads RRfield17 and reason 7 reads
            ' RRfield14, so keep this pairing in sync with whatever writes those fields.
            infosetimg(Sv, "이유6", "chkmini1") = True
        Else
            infosetimg(Sv, "이유6", "chkmini0") = True
        End If
        '이유7
        If RR.RRfield14 = "1" Then
            infosetimg(Sv, "이유7", "chkmini1") = True
        Else
            infosetimg(Sv, "이유7", "chkmini0") = True
        End If

        ' Free-text fields go into the multiline, word-wrapping cells created by DataCellSet.
        InfoSet(Sv, "필요상황") = RR.RRfield15
        InfoSet(Sv, "연장이유") = RR.RRfield16

    End Sub
    ''' <summary>
    ''' Fills the numbered monitoring tags from the database in rrm_auto order, with i matching the
    ''' one-based suffix used in P2Print. Unlike P2Print's query, this one does not exclude rows
    ''' whose rrm_dc is '1'.
    ''' </summary>
    Private Sub dataload2(ByVal spread As FpSpread, Optional ByVal psyRM As clsCalculateStructure.RestraintRecordMonitoring = Nothing, Optional ByVal nSheet As Integer = 0)
        Dim Sv As SheetView = spread.Sheets(nSheet)

        Dim SQL As String
        Dim i As Integer = 1
        Dim dt As DataTable

        SQL = " SELECT * FROM restraintmonitoring WHERE rrm_rrauto = '" & MySqlHelper.EscapeString(If(psyRM.RRM_rrauto, "")) & "' ORDER BY rrm_auto "
        dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dt.Rows.Count <> 0 Then
            For Each dr1 As DataRow In dt.Rows
                InfoSet(Sv, "날짜" & i) = dr1("rrm_etc1")
                '시간포맷(23:00)
                If dr1("rrm_wrtime").ToString() = "" Then
                    InfoSet(Sv, "시간" & i) = ""
                Else
                    ' Same HH:MM split as timeonly: the first two characters, a colon, then the
                    ' third and fourth.
                    InfoSet(Sv, "시간" & i) = Strings.Left(dr1("rrm_wrtime"), 2) & ":" & Mid(dr1("rrm_wrtime"), 3, 2)
                End If
                InfoSet(Sv, "사유" & i) = dr1("rrm_sayu")
                InfoSet(Sv, "담당" & i) = dr1("rrm_writer")
                i = i + 1
            Next
        End If

    End Sub
    ''' <summary>
    ''' Turns a tagged cell into an image cell showing one of four resource images. The chk key
    ''' alone chooses the image; the assigned Boolean is not read, so callers assign True just to
    ''' trigger the setter.
    ''' </summary>
    Private Property infosetimg(ByVal Sv As FarPoint.Win.Spread.SheetView, ByVal Gubun As String, ByVal chk As String) As Boolean
        Get
            Dim cell As FarPoint.Win.Spread.Cell = Sv.GetCellFromTag(Nothing, Gubun)
            Return cell.Value
        End Get
        Set(ByVal value As Boolean)
            Dim cell As FarPoint.Win.Spread.Cell = Sv.GetCellFromTag(Nothing, Gubun)

            Dim cellType As New FarPoint.Win.Spread.CellType.ImageCellType()

            Dim imgData As Image = Nothing
            ' An unknown chk key leaves imgData as Nothing, so the cell becomes an image cell with
            ' no image.
            Select Case chk
                Case "chkmini0"
                    imgData = My.Resources.chkBlackMini00
                Case "chkmini1"
                    imgData = My.Resources.chkBlackMini01
                Case "chkradio0"
                    imgData = My.Resources.chkRadio00
                Case "chkradio1"
                    imgData = My.Resources.chkRadio01
            End Select
            ' Normal style draws the checkbox image at its own size instead of stretching it
            ' across the two-column span.
            cellType.Style = FarPoint.Win.RenderStyle.Normal
            cell.CellType = cellType
            cell.Value = imgData
        End Set
    End Property
    ''' <summary>
    ''' Places a signature image in the tagged cell. gubun2 picks which form field to copy from, and
    ''' neither the signimage argument nor the assigned value is read.
    ''' </summary>
    Private Property infosetSign(ByVal Sv As FarPoint.Win.Spread.SheetView, ByVal Gubun As String, ByVal gubun2 As String, ByVal signimage As Image) As Boolean
        Get
            Return Trim(Sv.GetCellFromTag(Nothing, Gubun).Value)
        End Get
        Set(ByVal value As Boolean)
            Dim signBit As Bitmap = Nothing
            With Sv

                ' Each case copies the chosen form image into a new Bitmap, so the cell holds its
                ' own bitmap rather than the form's field. An unrecognised key leaves signBit as
                ' Nothing.
                Select Case gubun2
                    Case "efisign"
                        signBit = New Bitmap(efisign)
                    Case "efpsign"
                        signBit = New Bitmap(efpSign)
                    Case "RliSign"
                        signBit = New Bitmap(RliSign)
                    Case "RlpSign"
                        signBit = New Bitmap(RlpSign)
                    Case "EMRSignImage"
                        signBit = New Bitmap(EMRSignImage)
                End Select

                Dim cell As FarPoint.Win.Spread.Cell = .GetCellFromTag(Nothing, Gubun)
                Dim cellType As New FarPoint.Win.Spread.CellType.ImageCellType()
                Dim imgData As Image = signBit

                ' StretchAndScale fits the signature into the merged cell area.
                cellType.Style = FarPoint.Win.RenderStyle.StretchAndScale
                cell.CellType = cellType
                cell.Value = imgData

            End With
        End Set
    End Property
    ''' <summary>
    ''' Sets print options on Sv and prints through SafePrint. Gubun "A1" gets a larger top margin,
    ''' and pageLands switches to landscape; when it is False, any orientation already set on this
    ''' sheet's PrintInfo is kept.
    ''' </summary>
    Private Sub fprint(ByVal Spread As FpSpread, ByVal Sv As SheetView, Optional ByVal pageadd As Boolean = False, Optional ByVal pageLands As Boolean = False, Optional ByVal Gubun As String = "")

        Dim PrintInfo As PrintInfo = Sv.PrintInfo

        If Gubun = "A1" Then
            PrintInfo.Margin.Top = 60
        Else
            PrintInfo.Margin.Top = 30
        End If
        ' Hiding row and column headers makes the printout show only the form's own cells.
        PrintInfo.ShowColumnHeader = PrintHeader.Hide
        PrintInfo.ShowRowHeader = PrintHeader.Hide
        PrintInfo.Centering = Centering.Horizontal
        If pageLands = True Then
            PrintInfo.Orientation = PrintOrientation.Landscape
        End If

        PrintInfo.ShowColor = True
        PrintInfo.ShowBorder = False

        Dim rules As SmartPrintRulesCollection = New SmartPrintRulesCollection()
        ' Columns are best-fitted first, then the sheet is scaled down from 1.0 in steps of 0.01,
        ' to no lower than 0.3, until it fits one page wide.
        rules.Add(New BestFitColumnRule(ResetOption.All))
        rules.Add(New ScaleRule(ResetOption.All, 1.0, 0.3, 0.01))
        PrintInfo.SmartPrintRules = rules

        PrintInfo.SmartPrintPagesWide = 1  '너비 페이지 
        PrintInfo.Preview = False
        PrintInfo.UseSmartPrint = True

        Spread.SafePrint(Spread, 0)

    End Sub
    ''' <summary>
    ''' Reads or writes the plain value of the cell carrying the tag. Reads are trimmed, while
    ''' writes store the value unchanged.
    ''' </summary>
    Private Property InfoSet(ByVal Sv As FarPoint.Win.Spread.SheetView, ByVal Gubun As String) As String
        Get
            Return Trim(Sv.GetCellFromTag(Nothing, Gubun).Value)
        End Get
        Set(ByVal value As String)
            Sv.GetCellFromTag(Nothing, Gubun).Value = value
        End Set
    End Property
    ''' <summary>
    ''' Writes fixed label text. The integer H_align is passed straight to the horizontal alignment,
    ''' and vertical alignment is fixed to center whatever V_align is given.
    ''' </summary>
    Private Sub CellSet(ByVal Cell As Cell, ByVal Text As String, Optional ByVal H_align As Integer = 2, Optional ByVal V_align As Integer = 2, Optional ByVal tFont As Font = Nothing)
        Cell.Text = Text
        Cell.HorizontalAlignment = H_align
        Cell.VerticalAlignment = CellVerticalAlignment.Center
        If tFont IsNot Nothing Then Cell.Font = tFont
    End Sub
    ''' <summary>
    ''' Creates an empty data placeholder: it clears the text, sets the tag the lookups search for,
    ''' and gives the cell a multiline, word-wrapping text type. Image setters later replace that
    ''' type for checkbox and signature cells.
    ''' </summary>
    Private Sub DataCellSet(ByVal Cell As Cell, ByVal Tag As String, Optional ByVal H_align As Integer = 1, Optional ByVal V_algin As Integer = 2, Optional ByVal tFont As Font = Nothing, Optional ByVal MultiLine As Boolean = False)

        Cell.Text = ""
        Cell.Tag = Tag

        Cell.HorizontalAlignment = H_align
        Cell.VerticalAlignment = V_algin
        If tFont IsNot Nothing Then Cell.Font = tFont

        ' Long free text wraps inside the merged span instead of being cut off at the cell edge,
        ' whatever the MultiLine argument says.
        Dim tCell As New FarPoint.Win.Spread.CellType.TextCellType
        tCell.Multiline = True
        tCell.WordWrap = True
        Cell.CellType = tCell

    End Sub

End Class
