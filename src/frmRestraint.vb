' Holds fields of a designer-generated form implementing IRestraintListener: its editor controls,
' user and record references, signature state and settings, shared across the partial class.
Imports cspModels
Imports cspModCommon
Imports cspModComRecord
Imports System.Drawing.Imaging
Imports FarPoint.Win.Spread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm
    Implements IRestraintListener

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the partial class attach to these controls through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents chkAlls As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkNSmsg01 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkNSmsg02 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents 기록지반복ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblHjNow As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblShNow As DevComponents.DotNetBar.LabelX
    Friend WithEvents chkSugaBool As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtPsAuto As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents mnuSymdInput As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents mnuEymdInput As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Public, so code outside the form can read or assign this user record.
    ''' </summary>
    Public mUsrR As cspVarSetup.clsVarSetup.userRecord

    Friend RR As RestraintRecord

    ''' <summary>
    ''' Class-level Dim makes this field private to the form.
    ''' </summary>
    Dim PJinchal As String

    ''' <summary>
    ''' aAcc 서명 이미지
    ''' </summary>
    Friend EMRSignImage As Image

    ''' <summary>
    ''' aAcc 의사 서명
    ''' </summary>
    Dim EMRSignAuto As String
    ''' <summary>
    ''' aAcc 서명 ON/OFF
    ''' </summary>
    Dim EMRSign As Integer

    ''' <summary>
    ''' Private to the form, unlike the Friend EMRSignImage, which other code in the assembly can
    ''' reach.
    ''' </summary>
    Private RecordSignImage As System.Drawing.Image
#Region "변수정의 및 초기화"
    Private cls As clsPsyTheraphy
    Private mySet As My.MySettings

#End Region

End Class
