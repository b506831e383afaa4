' Designer-side half of a form class that disposes its component container and declares the combo
' box, label and auto-save button along with the state fields the form shares across its members:
' a group record, edit and load flags, printer settings, a user record, signing settings, a
' selected code, a column index, a module instance, two lock objects and a print record.
Imports cspModCommon.modCommon
Imports cspVarSetup.clsVarSetup
Imports cspModComSpread.modSpread
Imports cspControls.clsControls
Imports FarPoint.Win.Spread
Imports cspDrawPrint.clsDraw
Imports cspModComRecord.clsComRecord
Imports cspModels

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGTheraphy
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form 재정의는 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on explicit disposal, not from finalization, and only
            ' when one was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in the class bind to these controls with Handles clauses.
    ''' </summary>
    Friend WithEvents cmbPList As ComboBox
    Friend WithEvents lblPList As Label
    Friend WithEvents BtnJyAutoSave As DevComponents.DotNetBar.ButtonItem

    Dim pgR As modPsyTheraphy.psyGroupRecord
    Dim psyEdit As Boolean
    Dim FormLoadChk As Boolean
    Private PrintSetting As System.Drawing.Printing.PrinterSettings
    Friend psyGubun As String
    Private gUsrR As userRecord
    Private EMRSignAuto As String
    Private EMRDocSignAuto As String
    Private _selectedPgAuto As Long   ' 코드만 들고 있음

    Private eColumn As Integer

    Private PsyMod As PsyModule

    Private ReadOnly lockObj As Object
    Private ReadOnly lockObject As Object

    Private prtR As PrintRecord

End Class
