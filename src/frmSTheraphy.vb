' Declares the designer-maintained half of a DotNetBar Office-style form: its Spread sheet,
' calendar, date, button, combo and menu controls, plus private state fields used by the rest of
' the partial class. Dispose frees the designer's component container, then hands off to the base
' form.
Imports cspCalculateStructure.CalculateSt
Imports cspModComRecord
Imports cspControls
Imports cspControls.UserCalendar
Imports cspModels
Imports DevComponents.DotNetBar.TabStrip
Imports FarPoint.Win.Spread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form's Dispose still runs even if disposing the container
        ' throws.
        Try
            ' Only an explicit Dispose (disposing True) touches managed components; the Nothing
            ' check covers a form whose designer never created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in this partial class bind to these controls, and
    ''' assigning a new instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents optBatch As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optOne As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chkNotDuplicate As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents UserCalendar1 As cspControls.UserCalendar
    Friend WithEvents dtiEtime As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents dtiStime As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents btnGroupAdd As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnPSelect As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnReSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmbWard As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lnkTitle As LinkLabel
    Friend WithEvents ctms As ContextMenuStrip
    Friend WithEvents 일괄추가ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UserFlyOutPanel1 As cspControls.UserFlyOutPanel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chkChartLoad_Jinchal As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btn화면초기화 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn화면저장 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents 일괄삭제ToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' ReadOnly, so it can be set only in its declaration or a constructor.
    ''' </summary>
    Private ReadOnly mySet As MySetting

    ''' <summary>
    ''' These start as False, Nothing or 0 until code elsewhere in the class assigns them.
    ''' </summary>
    Private FormLoadChk As Boolean
    Private NewYmd As String
    Private keyWordSBool As Boolean
    Private CurrentUser As cspVarSetup.clsVarSetup.userRecord
    Private SelectedPsy As psyRecord
    Private PJinchal As String
    Private EMRSignAuto As String
    Private EMRDocSignAuto As String
    Private EMRSign As Integer
    Private RCnt As Integer
    Private StopLoading As Boolean
End Class
