Partial Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeEffectAndRelease()
        Me.lblHjx.ForeColor = System.Drawing.Color.White
        Me.lblHjx.Location = New System.Drawing.Point(182, 42)
        Me.lblHjx.Name = "lblHjx"
        Me.lblHjx.Size = New System.Drawing.Size(20, 21)
        Me.lblHjx.TabIndex = 540
        Me.lblHjx.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lblRliSearch.BackColor = System.Drawing.Color.MediumTurquoise
        Me.lblRliSearch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblRliSearch.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblRliSearch.ForeColor = System.Drawing.Color.White
        Me.lblRliSearch.Location = New System.Drawing.Point(271, 41)
        Me.lblRliSearch.Name = "lblRliSearch"
        Me.lblRliSearch.Size = New System.Drawing.Size(40, 23)
        Me.lblRliSearch.TabIndex = 533
        Me.lblRliSearch.Text = "조회"
        Me.lblRliSearch.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lblRlpSearch.BackColor = System.Drawing.Color.MediumTurquoise
        Me.lblRlpSearch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblRlpSearch.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblRlpSearch.ForeColor = System.Drawing.Color.White
        Me.lblRlpSearch.Location = New System.Drawing.Point(468, 42)
        Me.lblRlpSearch.Name = "lblRlpSearch"
        Me.lblRlpSearch.Size = New System.Drawing.Size(40, 23)
        Me.lblRlpSearch.TabIndex = 532
        Me.lblRlpSearch.Text = "조회"
        Me.lblRlpSearch.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'dtpRlTime
        '
        Me.dtpRlTime.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpRlTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpRlTime.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpRlTime.ButtonDropDown.Visible = True
        Me.dtpRlTime.Format = DevComponents.Editors.eDateTimePickerFormat.Time
        Me.dtpRlTime.IsPopupCalendarOpen = False
        Me.dtpRlTime.Location = New System.Drawing.Point(68, 42)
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
        Me.dtpRlTime.Size = New System.Drawing.Size(111, 21)
        Me.dtpRlTime.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpRlTime.TabIndex = 1
        Me.dtpRlTime.TimeSelectorTimeFormat = DevComponents.Editors.DateTimeAdv.eTimeSelectorFormat.Time24H
        Me.dtpRlTime.TimeSelectorType = DevComponents.Editors.DateTimeAdv.eTimeSelectorType.TouchStyle
        Me.lblRlpSdel.BackColor = System.Drawing.Color.Salmon
        Me.lblRlpSdel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblRlpSdel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblRlpSdel.ForeColor = System.Drawing.Color.White
        Me.lblRlpSdel.Location = New System.Drawing.Point(509, 42)
        Me.lblRlpSdel.Name = "lblRlpSdel"
        Me.lblRlpSdel.Size = New System.Drawing.Size(40, 23)
        Me.lblRlpSdel.TabIndex = 45
        Me.lblRlpSdel.Text = "삭제"
        Me.lblRlpSdel.TextAlignment = System.Drawing.StringAlignment.Center
        Me.lblRliSdel.BackColor = System.Drawing.Color.Salmon
        Me.lblRliSdel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblRliSdel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblRliSdel.ForeColor = System.Drawing.Color.White
        Me.lblRliSdel.Location = New System.Drawing.Point(312, 41)
        Me.lblRliSdel.Name = "lblRliSdel"
        Me.lblRliSdel.Size = New System.Drawing.Size(40, 23)
        Me.lblRliSdel.TabIndex = 44
        Me.lblRliSdel.Text = "삭제"
        Me.lblRliSdel.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'PanelEx20
        '
        Me.PanelEx20.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx20.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx20.Controls.Add(Me.pb_RlpSign)
        Me.PanelEx20.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx20.Location = New System.Drawing.Point(553, 14)
        Me.PanelEx20.Name = "PanelEx20"
        Me.PanelEx20.Size = New System.Drawing.Size(54, 52)
        Me.PanelEx20.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx20.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx20.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx20.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx20.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx20.Style.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.PanelEx20.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx20.Style.GradientAngle = 90
        Me.PanelEx20.TabIndex = 43
        '
        'pb_RlpSign
        '
        Me.pb_RlpSign.Location = New System.Drawing.Point(1, 1)
        Me.pb_RlpSign.Name = "pb_RlpSign"
        Me.pb_RlpSign.Size = New System.Drawing.Size(52, 50)
        Me.pb_RlpSign.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_RlpSign.TabIndex = 35
        Me.pb_RlpSign.TabStop = False
        '
        'PanelEx19
        '
        Me.PanelEx19.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx19.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx19.Controls.Add(Me.pb_RliSign)
        Me.PanelEx19.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx19.Location = New System.Drawing.Point(355, 14)
        Me.PanelEx19.Name = "PanelEx19"
        Me.PanelEx19.Size = New System.Drawing.Size(54, 52)
        Me.PanelEx19.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx19.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx19.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx19.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx19.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx19.Style.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.PanelEx19.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx19.Style.GradientAngle = 90
        Me.PanelEx19.TabIndex = 39
        '
        'pb_RliSign
        '
        Me.pb_RliSign.Location = New System.Drawing.Point(1, 1)
        Me.pb_RliSign.Name = "pb_RliSign"
        Me.pb_RliSign.Size = New System.Drawing.Size(52, 50)
        Me.pb_RliSign.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_RliSign.TabIndex = 34
        Me.pb_RliSign.TabStop = False
        '
        'txtRlpp2
        '
        Me.txtRlpp2.Border.Class = "TextBoxBorder"
        Me.txtRlpp2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtRlpp2.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtRlpp2.Location = New System.Drawing.Point(675, 41)
        Me.txtRlpp2.Name = "txtRlpp2"
        Me.txtRlpp2.PreventEnterBeep = True
        Me.txtRlpp2.Size = New System.Drawing.Size(87, 21)
        Me.txtRlpp2.TabIndex = 5
        '
        'txtRlpp1
        '
        Me.txtRlpp1.Border.Class = "TextBoxBorder"
        Me.txtRlpp1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtRlpp1.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtRlpp1.Location = New System.Drawing.Point(675, 14)
        Me.txtRlpp1.Name = "txtRlpp1"
        Me.txtRlpp1.PreventEnterBeep = True
        Me.txtRlpp1.Size = New System.Drawing.Size(87, 21)
        Me.txtRlpp1.TabIndex = 4
        '
        'lblRlpSign
        '
        Me.lblRlpSign.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblRlpSign.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblRlpSign.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblRlpSign.ForeColor = System.Drawing.Color.White
        Me.lblRlpSign.Location = New System.Drawing.Point(427, 42)
        Me.lblRlpSign.Name = "lblRlpSign"
        Me.lblRlpSign.Size = New System.Drawing.Size(40, 23)
        Me.lblRlpSign.TabIndex = 27
        Me.lblRlpSign.Text = "서명"
        Me.lblRlpSign.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lblRliSign
        '
        Me.lblRliSign.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblRliSign.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblRliSign.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblRliSign.ForeColor = System.Drawing.Color.White
        Me.lblRliSign.Location = New System.Drawing.Point(230, 41)
        Me.lblRliSign.Name = "lblRliSign"
        Me.lblRliSign.Size = New System.Drawing.Size(40, 23)
        Me.lblRliSign.TabIndex = 25
        Me.lblRliSign.Text = "서명"
        Me.lblRliSign.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.White
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Location = New System.Drawing.Point(5, 43)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(58, 23)
        Me.LabelX13.TabIndex = 15
        Me.LabelX13.Text = "해제시간"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.White
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Location = New System.Drawing.Point(615, 14)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(58, 23)
        Me.LabelX14.TabIndex = 12
        Me.LabelX14.Text = "참여자명"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.White
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Location = New System.Drawing.Point(424, 15)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(43, 23)
        Me.LabelX15.TabIndex = 10
        Me.LabelX15.Text = "수행자"
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtRlperformer
        '
        Me.txtRlperformer.Border.Class = "TextBoxBorder"
        Me.txtRlperformer.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtRlperformer.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtRlperformer.Location = New System.Drawing.Point(471, 15)
        Me.txtRlperformer.Name = "txtRlperformer"
        Me.txtRlperformer.PreventEnterBeep = True
        Me.txtRlperformer.Size = New System.Drawing.Size(79, 21)
        Me.txtRlperformer.TabIndex = 3
        '
        'dtpRlYmd
        '
        Me.dtpRlYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpRlYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpRlYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpRlYmd.ButtonDropDown.Visible = True
        Me.dtpRlYmd.IsPopupCalendarOpen = False
        Me.dtpRlYmd.Location = New System.Drawing.Point(68, 14)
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
        Me.dtpRlYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpRlYmd.TabIndex = 0
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.White
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Location = New System.Drawing.Point(225, 14)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(45, 23)
        Me.LabelX16.TabIndex = 2
        Me.LabelX16.Text = "지시자"
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtRlindicator
        '
        Me.txtRlindicator.Border.Class = "TextBoxBorder"
        Me.txtRlindicator.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtRlindicator.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtRlindicator.Location = New System.Drawing.Point(273, 14)
        Me.txtRlindicator.Name = "txtRlindicator"
        Me.txtRlindicator.PreventEnterBeep = True
        Me.txtRlindicator.Size = New System.Drawing.Size(79, 21)
        Me.txtRlindicator.TabIndex = 2
        '
        'LabelX17
        '
        Me.LabelX17.BackColor = System.Drawing.Color.White
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Location = New System.Drawing.Point(5, 14)
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.Size = New System.Drawing.Size(58, 23)
        Me.LabelX17.TabIndex = 0
        Me.LabelX17.Text = "해제일시"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'PanelEx4
        '
        Me.PanelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx4.Controls.Add(Me.lblShNow)
        Me.PanelEx4.Controls.Add(Me.lblshx)
        Me.PanelEx4.Controls.Add(Me.lblEfiSearch)
        Me.PanelEx4.Controls.Add(Me.lblefpSearch)
        Me.PanelEx4.Controls.Add(Me.dtpEfTime)
        Me.PanelEx4.Controls.Add(Me.lblefpSdel)
        Me.PanelEx4.Controls.Add(Me.lblEfiSdel)
        Me.PanelEx4.Controls.Add(Me.PanelEx18)
        Me.PanelEx4.Controls.Add(Me.PanelEx17)
        Me.PanelEx4.Controls.Add(Me.txtEfpp2)
        Me.PanelEx4.Controls.Add(Me.lblefpSign)
        Me.PanelEx4.Controls.Add(Me.lblEfiSign)
        Me.PanelEx4.Controls.Add(Me.lbldoTime)
        Me.PanelEx4.Controls.Add(Me.LabelX12)
        Me.PanelEx4.Controls.Add(Me.txtEfpp1)
        Me.PanelEx4.Controls.Add(Me.LabelX9)
        Me.PanelEx4.Controls.Add(Me.txtEfperformer)
        Me.PanelEx4.Controls.Add(Me.dtpEfYmd)
        Me.PanelEx4.Controls.Add(Me.LabelX10)
        Me.PanelEx4.Controls.Add(Me.txtEfindicator)
        Me.PanelEx4.Controls.Add(Me.lbldoDay)
        Me.PanelEx4.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx4.Location = New System.Drawing.Point(52, 129)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(776, 78)
        Me.PanelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx4.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx4.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx4.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.TabIndex = 16
        '
        'lblShNow
        '
        Me.lblShNow.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblShNow.BackgroundImage = My.Resources.Resources.nicon
        Me.lblShNow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.lblShNow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblShNow.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblShNow.ForeColor = System.Drawing.Color.White
        Me.lblShNow.Location = New System.Drawing.Point(206, 43)
        Me.lblShNow.Name = "lblShNow"
        Me.lblShNow.Size = New System.Drawing.Size(20, 21)
        Me.lblShNow.TabIndex = 546
        Me.lblShNow.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lblshx
        '
        Me.lblshx.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblshx.BackgroundImage = My.Resources.Resources.xicon
        Me.lblshx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.lblshx.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblshx.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblshx.ForeColor = System.Drawing.Color.White
        Me.lblshx.Location = New System.Drawing.Point(185, 43)
        Me.lblshx.Name = "lblshx"
        Me.lblshx.Size = New System.Drawing.Size(20, 21)
        Me.lblshx.TabIndex = 539
        Me.lblshx.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lblEfiSearch
        '
        Me.lblEfiSearch.BackColor = System.Drawing.Color.MediumTurquoise
        Me.lblEfiSearch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblEfiSearch.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblEfiSearch.ForeColor = System.Drawing.Color.White
        Me.lblEfiSearch.Location = New System.Drawing.Point(275, 42)
        Me.lblEfiSearch.Name = "lblEfiSearch"
        Me.lblEfiSearch.Size = New System.Drawing.Size(40, 23)
        Me.lblEfiSearch.TabIndex = 532
        Me.lblEfiSearch.Text = "조회"
        Me.lblEfiSearch.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lblefpSearch
        '
        Me.lblefpSearch.BackColor = System.Drawing.Color.MediumTurquoise
        Me.lblefpSearch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblefpSearch.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblefpSearch.ForeColor = System.Drawing.Color.White
        Me.lblefpSearch.Location = New System.Drawing.Point(471, 42)
        Me.lblefpSearch.Name = "lblefpSearch"
        Me.lblefpSearch.Size = New System.Drawing.Size(40, 23)
        Me.lblefpSearch.TabIndex = 531
        Me.lblefpSearch.Text = "조회"
        Me.lblefpSearch.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'dtpEfTime
        '
        Me.dtpEfTime.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpEfTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEfTime.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpEfTime.ButtonDropDown.Visible = True
        Me.dtpEfTime.Format = DevComponents.Editors.eDateTimePickerFormat.Time
        Me.dtpEfTime.IsPopupCalendarOpen = False
        Me.dtpEfTime.Location = New System.Drawing.Point(72, 43)
        Me.dtpEfTime.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEfTime.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpEfTime.MonthCalendar.ClearButtonVisible = True
        Me.dtpEfTime.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpEfTime.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEfTime.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpEfTime.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpEfTime.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpEfTime.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpEfTime.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEfTime.MonthCalendar.DisplayMonth = New Date(2019, 5, 1, 0, 0, 0, 0)
        Me.dtpEfTime.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpEfTime.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEfTime.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpEfTime.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEfTime.MonthCalendar.TodayButtonVisible = True
        Me.dtpEfTime.MonthCalendar.Visible = False
        Me.dtpEfTime.Name = "dtpEfTime"
        Me.dtpEfTime.Size = New System.Drawing.Size(110, 21)
        Me.dtpEfTime.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpEfTime.TabIndex = 1
        Me.dtpEfTime.TimeSelectorTimeFormat = DevComponents.Editors.DateTimeAdv.eTimeSelectorFormat.Time24H
        Me.dtpEfTime.TimeSelectorType = DevComponents.Editors.DateTimeAdv.eTimeSelectorType.TouchStyle
        '
        'lblefpSdel
        '
        Me.lblefpSdel.BackColor = System.Drawing.Color.Salmon
        Me.lblefpSdel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblefpSdel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblefpSdel.ForeColor = System.Drawing.Color.White
        Me.lblefpSdel.Location = New System.Drawing.Point(512, 42)
        Me.lblefpSdel.Name = "lblefpSdel"
        Me.lblefpSdel.Size = New System.Drawing.Size(40, 23)
        Me.lblefpSdel.TabIndex = 36
        Me.lblefpSdel.Text = "삭제"
        Me.lblefpSdel.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lblEfiSdel
        '
        Me.lblEfiSdel.BackColor = System.Drawing.Color.Salmon
        Me.lblEfiSdel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblEfiSdel.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblEfiSdel.ForeColor = System.Drawing.Color.White
        Me.lblEfiSdel.Location = New System.Drawing.Point(316, 42)
        Me.lblEfiSdel.Name = "lblEfiSdel"
        Me.lblEfiSdel.Size = New System.Drawing.Size(40, 23)
        Me.lblEfiSdel.TabIndex = 35
        Me.lblEfiSdel.Text = "삭제"
        Me.lblEfiSdel.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'PanelEx18
        '
        Me.PanelEx18.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx18.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx18.Controls.Add(Me.pb_efpSign)
        Me.PanelEx18.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx18.Location = New System.Drawing.Point(555, 14)
        Me.PanelEx18.Name = "PanelEx18"
        Me.PanelEx18.Size = New System.Drawing.Size(54, 52)
        Me.PanelEx18.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx18.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx18.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx18.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx18.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx18.Style.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.PanelEx18.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx18.Style.GradientAngle = 90
        Me.PanelEx18.TabIndex = 34
        '
        'pb_efpSign
        '
        Me.pb_efpSign.Location = New System.Drawing.Point(1, 1)
        Me.pb_efpSign.Name = "pb_efpSign"
        Me.pb_efpSign.Size = New System.Drawing.Size(52, 50)
        Me.pb_efpSign.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_efpSign.TabIndex = 26
        Me.pb_efpSign.TabStop = False
        '
        'PanelEx17
        '
        Me.PanelEx17.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx17.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx17.Controls.Add(Me.pb_efisign)
        Me.PanelEx17.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx17.Location = New System.Drawing.Point(359, 14)
        Me.PanelEx17.Name = "PanelEx17"
        Me.PanelEx17.Size = New System.Drawing.Size(54, 52)
        Me.PanelEx17.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx17.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx17.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx17.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx17.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx17.Style.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.PanelEx17.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx17.Style.GradientAngle = 90
        Me.PanelEx17.TabIndex = 27
        '
        'pb_efisign
        '
        Me.pb_efisign.Location = New System.Drawing.Point(1, 1)
        Me.pb_efisign.Name = "pb_efisign"
        Me.pb_efisign.Size = New System.Drawing.Size(52, 50)
        Me.pb_efisign.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_efisign.TabIndex = 25
        Me.pb_efisign.TabStop = False
        '
        'txtEfpp2
        '
        Me.txtEfpp2.Border.Class = "TextBoxBorder"
        Me.txtEfpp2.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtEfpp2.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtEfpp2.Location = New System.Drawing.Point(677, 41)
        Me.txtEfpp2.Name = "txtEfpp2"
        Me.txtEfpp2.PreventEnterBeep = True
        Me.txtEfpp2.Size = New System.Drawing.Size(87, 21)
        Me.txtEfpp2.TabIndex = 5
        '
        'lblefpSign
        '
        Me.lblefpSign.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblefpSign.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblefpSign.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblefpSign.ForeColor = System.Drawing.Color.White
        Me.lblefpSign.Location = New System.Drawing.Point(430, 42)
        Me.lblefpSign.Name = "lblefpSign"
        Me.lblefpSign.Size = New System.Drawing.Size(40, 23)
        Me.lblefpSign.TabIndex = 19
        Me.lblefpSign.Text = "서명"
        Me.lblefpSign.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lblEfiSign
        '
        Me.lblEfiSign.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEfiSign.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblEfiSign.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblEfiSign.ForeColor = System.Drawing.Color.White
        Me.lblEfiSign.Location = New System.Drawing.Point(234, 42)
        Me.lblEfiSign.Name = "lblEfiSign"
        Me.lblEfiSign.Size = New System.Drawing.Size(40, 23)
        Me.lblEfiSign.TabIndex = 17
        Me.lblEfiSign.Text = "서명"
        Me.lblEfiSign.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lbldoTime
        '
        Me.lbldoTime.BackColor = System.Drawing.Color.White
        Me.lbldoTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbldoTime.Location = New System.Drawing.Point(11, 43)
        Me.lbldoTime.Name = "lbldoTime"
        Me.lbldoTime.Size = New System.Drawing.Size(55, 23)
        Me.lbldoTime.TabIndex = 15
        Me.lbldoTime.Text = "시행시간"
        Me.lbldoTime.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX12
        '
        Me.LabelX12.BackColor = System.Drawing.Color.White
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Location = New System.Drawing.Point(617, 14)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(58, 23)
        Me.LabelX12.TabIndex = 12
        Me.LabelX12.Text = "참여자명"
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtEfpp1
        '
        Me.txtEfpp1.Border.Class = "TextBoxBorder"
        Me.txtEfpp1.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtEfpp1.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtEfpp1.Location = New System.Drawing.Point(677, 14)
        Me.txtEfpp1.Name = "txtEfpp1"
        Me.txtEfpp1.PreventEnterBeep = True
        Me.txtEfpp1.Size = New System.Drawing.Size(87, 21)
        Me.txtEfpp1.TabIndex = 4
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.White
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Location = New System.Drawing.Point(414, 14)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(55, 23)
        Me.LabelX9.TabIndex = 10
        Me.LabelX9.Text = "수행자"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtEfperformer
        '
        Me.txtEfperformer.Border.Class = "TextBoxBorder"
        Me.txtEfperformer.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtEfperformer.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtEfperformer.Location = New System.Drawing.Point(473, 14)
        Me.txtEfperformer.Name = "txtEfperformer"
        Me.txtEfperformer.PreventEnterBeep = True
        Me.txtEfperformer.Size = New System.Drawing.Size(79, 21)
        Me.txtEfperformer.TabIndex = 3
        '
        'dtpEfYmd
        '
        Me.dtpEfYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpEfYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEfYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpEfYmd.ButtonDropDown.Visible = True
        Me.dtpEfYmd.IsPopupCalendarOpen = False
        Me.dtpEfYmd.Location = New System.Drawing.Point(72, 14)
        Me.dtpEfYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEfYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpEfYmd.MonthCalendar.ClearButtonVisible = True
        Me.dtpEfYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpEfYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEfYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpEfYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpEfYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpEfYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpEfYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEfYmd.MonthCalendar.DisplayMonth = New Date(2020, 3, 1, 0, 0, 0, 0)
        Me.dtpEfYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpEfYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEfYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpEfYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEfYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtpEfYmd.Name = "dtpEfYmd"
        Me.dtpEfYmd.Size = New System.Drawing.Size(120, 21)
        Me.dtpEfYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpEfYmd.TabIndex = 0
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.White
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Location = New System.Drawing.Point(223, 14)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(51, 23)
        Me.LabelX10.TabIndex = 2
        Me.LabelX10.Text = "지시자"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtEfindicator
        '
        Me.txtEfindicator.Border.Class = "TextBoxBorder"
        Me.txtEfindicator.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtEfindicator.ImeMode = System.Windows.Forms.ImeMode.Hangul
        Me.txtEfindicator.Location = New System.Drawing.Point(277, 14)
        Me.txtEfindicator.Name = "txtEfindicator"
        Me.txtEfindicator.PreventEnterBeep = True
        Me.txtEfindicator.Size = New System.Drawing.Size(79, 21)
        Me.txtEfindicator.TabIndex = 2
        '
        'lbldoDay
        '
        Me.lbldoDay.BackColor = System.Drawing.Color.White
        Me.lbldoDay.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lbldoDay.Location = New System.Drawing.Point(11, 14)
        Me.lbldoDay.Name = "lbldoDay"
        Me.lbldoDay.Size = New System.Drawing.Size(55, 23)
        Me.lbldoDay.TabIndex = 0
        Me.lbldoDay.Text = "시행일시"
        Me.lbldoDay.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Font = New System.Drawing.Font("맑은 고딕", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PanelEx2.Location = New System.Drawing.Point(35, 7)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(59, 28)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx2.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx2.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 9
        Me.PanelEx2.Text = "환자"
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.txtPsAuto)
        Me.PanelEx1.Controls.Add(Me.txtbscode)
        Me.PanelEx1.Controls.Add(Me.txtibymd)
        Me.PanelEx1.Controls.Add(Me.txtjinchal)
        Me.PanelEx1.Controls.Add(Me.txtyuhyung)
        Me.PanelEx1.Controls.Add(Me.btnSearchsk)
        Me.PanelEx1.Controls.Add(Me.LabelX7)
        Me.PanelEx1.Controls.Add(Me.txtDiagnosis)
        Me.PanelEx1.Controls.Add(Me.txtAge)
        Me.PanelEx1.Controls.Add(Me.LabelX6)
        Me.PanelEx1.Controls.Add(Me.txtSex)
        Me.PanelEx1.Controls.Add(Me.LabelX5)
        Me.PanelEx1.Controls.Add(Me.txtSuname)
        Me.PanelEx1.Controls.Add(Me.LabelX4)
        Me.PanelEx1.Controls.Add(Me.txtChart)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Location = New System.Drawing.Point(52, 21)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(776, 85)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 2
        '
        'txtPsAuto
        '
        Me.txtPsAuto.Border.Class = "TextBoxBorder"
        Me.txtPsAuto.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtPsAuto.Location = New System.Drawing.Point(643, 43)
        Me.txtPsAuto.Name = "txtPsAuto"
        Me.txtPsAuto.PreventEnterBeep = True
        Me.txtPsAuto.Size = New System.Drawing.Size(33, 21)
        Me.txtPsAuto.TabIndex = 18
        Me.txtPsAuto.Visible = False
        '
        'txtbscode
        '
        Me.txtbscode.Border.Class = "TextBoxBorder"
        Me.txtbscode.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtbscode.Location = New System.Drawing.Point(721, 43)
        Me.txtbscode.Name = "txtbscode"
        Me.txtbscode.PreventEnterBeep = True
        Me.txtbscode.Size = New System.Drawing.Size(33, 21)
        Me.txtbscode.TabIndex = 17
        Me.txtbscode.Visible = False
        '
        'txtibymd
        '
        Me.txtibymd.Border.Class = "TextBoxBorder"
        Me.txtibymd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtibymd.Location = New System.Drawing.Point(721, 14)
        Me.txtibymd.Name = "txtibymd"
        Me.txtibymd.PreventEnterBeep = True
        Me.txtibymd.Size = New System.Drawing.Size(33, 21)
        Me.txtibymd.TabIndex = 16
        Me.txtibymd.Visible = False
        '
        'txtjinchal
        '
        Me.txtjinchal.Border.Class = "TextBoxBorder"
        Me.txtjinchal.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtjinchal.Location = New System.Drawing.Point(682, 14)
        Me.txtjinchal.Name = "txtjinchal"
        Me.txtjinchal.PreventEnterBeep = True
        Me.txtjinchal.Size = New System.Drawing.Size(33, 21)
        Me.txtjinchal.TabIndex = 15
        Me.txtjinchal.Visible = False
        '
        'txtyuhyung
        '
        Me.txtyuhyung.Border.Class = "TextBoxBorder"
        Me.txtyuhyung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtyuhyung.Location = New System.Drawing.Point(643, 14)
        Me.txtyuhyung.Name = "txtyuhyung"
        Me.txtyuhyung.PreventEnterBeep = True
        Me.txtyuhyung.Size = New System.Drawing.Size(33, 21)
        Me.txtyuhyung.TabIndex = 14
        Me.txtyuhyung.Visible = False
        '
        'btnSearchsk
        '
        Me.btnSearchsk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSearchsk.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnSearchsk.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSearchsk.CustomColorName = "MyColors1"
        Me.btnSearchsk.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSearchsk.Location = New System.Drawing.Point(533, 43)
        Me.btnSearchsk.Name = "btnSearchsk"
        Me.btnSearchsk.Size = New System.Drawing.Size(55, 21)
        Me.btnSearchsk.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnSearchsk.SymbolColor = System.Drawing.Color.White
        Me.btnSearchsk.TabIndex = 13
        Me.btnSearchsk.TabStop = False
        Me.btnSearchsk.Text = "조회"
        Me.btnSearchsk.TextColor = System.Drawing.Color.White
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.White
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Location = New System.Drawing.Point(23, 43)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(75, 23)
        Me.LabelX7.TabIndex = 7
        Me.LabelX7.Text = "진단명"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtDiagnosis
        '
        Me.txtDiagnosis.Border.Class = "TextBoxBorder"
        Me.txtDiagnosis.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDiagnosis.Location = New System.Drawing.Point(104, 43)
        Me.txtDiagnosis.Name = "txtDiagnosis"
        Me.txtDiagnosis.PreventEnterBeep = True
        Me.txtDiagnosis.Size = New System.Drawing.Size(423, 21)
        Me.txtDiagnosis.TabIndex = 8
        '
        'txtAge
        '
        Me.txtAge.Border.Class = "TextBoxBorder"
        Me.txtAge.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtAge.Location = New System.Drawing.Point(555, 14)
        Me.txtAge.Name = "txtAge"
        Me.txtAge.PreventEnterBeep = True
        Me.txtAge.ReadOnly = True
        Me.txtAge.Size = New System.Drawing.Size(33, 21)
    End Sub

End Class
