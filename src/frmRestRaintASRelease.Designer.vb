<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestRaintASRelease
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRestRaintASRelease))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.dtpRlTime = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.dtpRlYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.btnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnInput = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.dtpRlTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpRlYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.LabelX1)
        Me.PanelControl1.Controls.Add(Me.btnInput)
        Me.PanelControl1.Controls.Add(Me.btnCancel)
        Me.PanelControl1.Controls.Add(Me.dtpRlTime)
        Me.PanelControl1.Controls.Add(Me.LabelX13)
        Me.PanelControl1.Controls.Add(Me.dtpRlYmd)
        Me.PanelControl1.Controls.Add(Me.LabelX17)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(258, 164)
        Me.PanelControl1.TabIndex = 0
        '
        'dtpRlTime
        '
        '
        '
        '
        Me.dtpRlTime.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpRlTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpRlTime.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpRlTime.ButtonDropDown.Visible = True
        Me.dtpRlTime.Format = CType(4, DevComponents.Editors.eDateTimePickerFormat)
        Me.dtpRlTime.IsPopupCalendarOpen = False
        Me.dtpRlTime.Location = New System.Drawing.Point(96, 77)
        '
        '
        '
        Me.dtpRlTime.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpRlTime.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpRlTime.MonthCalendar.ClearButtonVisible = True
        Me.dtpRlTime.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpRlTime.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpRlTime.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpRlTime.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpRlTime.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpRlTime.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpRlTime.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpRlTime.MonthCalendar.DisplayMonth = New Date(2019, 5, 1, 0, 0, 0, 0)
        Me.dtpRlTime.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpRlTime.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpRlTime.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpRlTime.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpRlTime.MonthCalendar.TodayButtonVisible = True
        Me.dtpRlTime.MonthCalendar.Visible = False
        Me.dtpRlTime.Name = "dtpRlTime"
        Me.dtpRlTime.Size = New System.Drawing.Size(120, 21)
        Me.dtpRlTime.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.dtpRlTime.TabIndex = 18
        Me.dtpRlTime.TimeSelectorTimeFormat = CType(2, DevComponents.Editors.DateTimeAdv.eTimeSelectorFormat)
        Me.dtpRlTime.TimeSelectorType = CType(1, DevComponents.Editors.DateTimeAdv.eTimeSelectorType)
        Me.dtpRlTime.Value = New Date(2025, 6, 19, 15, 28, 47, 0)
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX13.Location = New System.Drawing.Point(33, 78)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(58, 23)
        Me.LabelX13.TabIndex = 19
        Me.LabelX13.Text = "해제시간"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'dtpRlYmd
        '
        '
        '
        '
        Me.dtpRlYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpRlYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpRlYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpRlYmd.ButtonDropDown.Visible = True
        Me.dtpRlYmd.IsPopupCalendarOpen = False
        Me.dtpRlYmd.Location = New System.Drawing.Point(96, 49)
        '
        '
        '
        Me.dtpRlYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpRlYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpRlYmd.MonthCalendar.ClearButtonVisible = True
        Me.dtpRlYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpRlYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpRlYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpRlYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpRlYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpRlYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpRlYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpRlYmd.MonthCalendar.DisplayMonth = New Date(2020, 3, 1, 0, 0, 0, 0)
        Me.dtpRlYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpRlYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpRlYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpRlYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpRlYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtpRlYmd.Name = "dtpRlYmd"
        Me.dtpRlYmd.Size = New System.Drawing.Size(120, 21)
        Me.dtpRlYmd.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.dtpRlYmd.TabIndex = 16
        Me.dtpRlYmd.Value = New Date(2025, 6, 19, 10, 50, 34, 0)
        '
        'LabelX17
        '
        Me.LabelX17.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX17.Location = New System.Drawing.Point(33, 49)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(58, 23)
        Me.LabelX17.TabIndex = 17
        Me.LabelX17.Text = "해제일시"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnCancel.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnCancel.ColorTable = CType(0, DevComponents.DotNetBar.eButtonColor)
        Me.btnCancel.CustomColorName = "MyColors1"
        Me.btnCancel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(131, 114)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(69, 32)
        Me.btnCancel.Style = CType(7, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnCancel.Symbol = ChrW(&HF00D)
        Me.btnCancel.SymbolColor = System.Drawing.Color.White
        Me.btnCancel.SymbolSize = 12.0!
        Me.btnCancel.TabIndex = 20
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "취소"
        Me.btnCancel.TextColor = System.Drawing.Color.White
        '
        'btnInput
        '
        Me.btnInput.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnInput.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnInput.ColorTable = CType(0, DevComponents.DotNetBar.eButtonColor)
        Me.btnInput.CustomColorName = "MyColors1"
        Me.btnInput.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnInput.Location = New System.Drawing.Point(56, 114)
        Me.btnInput.Name = "btnInput"
        Me.btnInput.Size = New System.Drawing.Size(69, 32)
        Me.btnInput.Style = CType(7, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.btnInput.Symbol = ChrW(&HF00C)
        Me.btnInput.SymbolColor = System.Drawing.Color.White
        Me.btnInput.SymbolSize = 12.0!
        Me.btnInput.TabIndex = 21
        Me.btnInput.TabStop = False
        Me.btnInput.Text = "입력"
        Me.btnInput.TextColor = System.Drawing.Color.White
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(9, 17)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(240, 24)
        Me.LabelX1.TabIndex = 22
        Me.LabelX1.Text = "★ 해제일시 및 해제시간을 입력해주세요!!"
        Me.LabelX1.WordWrap = True
        '
        'frmRestRaintASRelease
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(258, 164)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRestRaintASRelease"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "해제일시 입력"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.dtpRlTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpRlYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents dtpRlTime As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpRlYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Public WithEvents btnCancel As DevComponents.DotNetBar.ButtonX
    Public WithEvents btnInput As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
End Class
