Partial Public Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializePatientPanel()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRestraint))
        Me.txtAge.TabIndex = 6
        Me.LabelX6.BackColor = System.Drawing.Color.White
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Location = New System.Drawing.Point(435, 14)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(75, 23)
        Me.LabelX6.TabIndex = 4
        Me.LabelX6.Text = "성별 / 나이"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtSex
        '
        Me.txtSex.Border.Class = "TextBoxBorder"
        Me.txtSex.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSex.Location = New System.Drawing.Point(516, 14)
        Me.txtSex.Name = "txtSex"
        Me.txtSex.PreventEnterBeep = True
        Me.txtSex.ReadOnly = True
        Me.txtSex.Size = New System.Drawing.Size(33, 21)
        Me.txtSex.TabIndex = 5
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.White
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(217, 14)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(75, 23)
        Me.LabelX5.TabIndex = 2
        Me.LabelX5.Text = "성명 "
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtSuname
        '
        Me.txtSuname.Border.Class = "TextBoxBorder"
        Me.txtSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSuname.Location = New System.Drawing.Point(298, 14)
        Me.txtSuname.Name = "txtSuname"
        Me.txtSuname.PreventEnterBeep = True
        Me.txtSuname.ReadOnly = True
        Me.txtSuname.Size = New System.Drawing.Size(100, 21)
        Me.txtSuname.TabIndex = 3
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.White
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(26, 14)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(75, 23)
        Me.LabelX4.TabIndex = 0
        Me.LabelX4.Text = "차트번호"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtChart
        '
        Me.txtChart.Border.Class = "TextBoxBorder"
        Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChart.Location = New System.Drawing.Point(104, 14)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.PreventEnterBeep = True
        Me.txtChart.ReadOnly = True
        Me.txtChart.Size = New System.Drawing.Size(100, 21)
        Me.txtChart.TabIndex = 1
        '
        'TabItem1
        '
        Me.TabItem1.AttachedControl = Me.TabControlPanel1
        Me.TabItem1.Name = "TabItem1"
        Me.TabItem1.Text = "01"
        '
        'pnl_R_01
        '
        Me.pnl_R_01.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnl_R_01.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnl_R_01.Controls.Add(Me.chkSugaBool)
        Me.pnl_R_01.Controls.Add(Me.lblAuto)
        Me.pnl_R_01.Controls.Add(Me.dtpWrTime)
        Me.pnl_R_01.Controls.Add(Me.LabelX33)
        Me.pnl_R_01.Controls.Add(Me.LabelX8)
        Me.pnl_R_01.Controls.Add(Me.dtpWrYmd)
        Me.pnl_R_01.Controls.Add(Me.chkExtension)
        Me.pnl_R_01.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnl_R_01.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_R_01.Location = New System.Drawing.Point(0, 0)
        Me.pnl_R_01.Name = "pnl_R_01"
        Me.pnl_R_01.Size = New System.Drawing.Size(870, 40)
        Me.pnl_R_01.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnl_R_01.Style.BackColor1.Color = System.Drawing.SystemColors.GradientInactiveCaption
        Me.pnl_R_01.Style.BackColor2.Color = System.Drawing.SystemColors.GradientInactiveCaption
        Me.pnl_R_01.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnl_R_01.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnl_R_01.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.None
        Me.pnl_R_01.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnl_R_01.Style.GradientAngle = 90
        Me.pnl_R_01.TabIndex = 4
        '
        'chkSugaBool
        '
        Me.chkSugaBool.Location = New System.Drawing.Point(135, 12)
        Me.chkSugaBool.Name = "chkSugaBool"
        Me.chkSugaBool.Properties.Caption = "수가산정여부 (오더입력)"
        Me.chkSugaBool.Size = New System.Drawing.Size(160, 20)
        Me.chkSugaBool.TabIndex = 525
        '
        'lblAuto
        '
        Me.lblAuto.AutoSize = True
        Me.lblAuto.Location = New System.Drawing.Point(156, 18)
        Me.lblAuto.Name = "lblAuto"
        Me.lblAuto.Size = New System.Drawing.Size(0, 12)
        Me.lblAuto.TabIndex = 524
        Me.lblAuto.Visible = False
        '
        'dtpWrTime
        '
        '
        '
        '
        Me.dtpWrTime.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpWrTime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dtpWrTime.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.dtpWrTime.ButtonDropDown.Visible = True
        Me.dtpWrTime.Format = DevComponents.Editors.eDateTimePickerFormat.Time
        Me.dtpWrTime.IsPopupCalendarOpen = False
        Me.dtpWrTime.Location = New System.Drawing.Point(653, 11)
        '
        '
        '
        Me.dtpWrTime.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpWrTime.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpWrTime.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpWrTime.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpWrTime.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpWrTime.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpWrTime.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpWrTime.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpWrTime.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpWrTime.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpWrTime.MonthCalendar.DisplayMonth = New Date(2019, 5, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtpWrTime.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpWrTime.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpWrTime.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpWrTime.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpWrTime.MonthCalendar.TodayButtonVisible = True
        Me.dtpWrTime.MonthCalendar.Visible = False
        Me.dtpWrTime.Name = "dtpWrTime"
        Me.dtpWrTime.Size = New System.Drawing.Size(119, 21)
        Me.dtpWrTime.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpWrTime.TabIndex = 523
        Me.dtpWrTime.TimeSelectorTimeFormat = DevComponents.Editors.DateTimeAdv.eTimeSelectorFormat.ShortTime
        Me.dtpWrTime.TimeSelectorType = DevComponents.Editors.DateTimeAdv.eTimeSelectorType.ComboBox
        '
        'LabelX33
        '
        Me.LabelX33.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX33.Font = New System.Drawing.Font("맑은 고딕", 11.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX33.Location = New System.Drawing.Point(18, 9)
        Me.LabelX33.Name = "LabelX33"
        Me.LabelX33.Size = New System.Drawing.Size(126, 23)
        Me.LabelX33.TabIndex = 12
        Me.LabelX33.Text = "[기록지 작성]"
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Location = New System.Drawing.Point(415, 12)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(109, 23)
        Me.LabelX8.TabIndex = 11
        Me.LabelX8.Text = "작성일자 및 시간"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'dtpWrYmd
        '
        '
        '
        '
        Me.dtpWrYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpWrYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dtpWrYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDownArrow
        Me.dtpWrYmd.ButtonDropDown.Visible = True
        Me.dtpWrYmd.IsPopupCalendarOpen = False
        Me.dtpWrYmd.Location = New System.Drawing.Point(528, 11)
        '
        '
        '
        Me.dtpWrYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpWrYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpWrYmd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpWrYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpWrYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpWrYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpWrYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpWrYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpWrYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpWrYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpWrYmd.MonthCalendar.DisplayMonth = New Date(2020, 3, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtpWrYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpWrYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpWrYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpWrYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpWrYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtpWrYmd.Name = "dtpWrYmd"
        Me.dtpWrYmd.Size = New System.Drawing.Size(123, 21)
        Me.dtpWrYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpWrYmd.TabIndex = 10
        '
        'chkExtension
        '
        '
        '
        '
        Me.chkExtension.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkExtension.Enabled = False
        Me.chkExtension.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.chkExtension.Location = New System.Drawing.Point(781, 10)
        Me.chkExtension.Name = "chkExtension"
        Me.chkExtension.Size = New System.Drawing.Size(53, 23)
        Me.chkExtension.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkExtension.TabIndex = 0
        Me.chkExtension.Text = "연장"
        '
        'frmRestraint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1281, 861)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.pnlTop)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRestraint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "격리강박 기록지"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlLeft.ResumeLayout(False)
        Me.pnl_L_02.ResumeLayout(False)
        CType(Me.pnlSayuM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSayuM.ResumeLayout(False)
        CType(Me.pnlSayuMSpr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSayuMSpr.ResumeLayout(False)
        CType(Me.sprSayu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlSayuMTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSayuMTop.ResumeLayout(False)
        CType(Me.sprHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_history.ResumeLayout(False)
        CType(Me.sprHistory_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLbar02.ResumeLayout(False)
        Me.pnlLbar02.PerformLayout()
        Me.pnl_L_01.ResumeLayout(False)
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLbar01.ResumeLayout(False)
        CType(Me.dtpIbdate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx10.ResumeLayout(False)
        Me.pnlRight.ResumeLayout(False)
        Me.pnl_R_02.ResumeLayout(False)
        CType(Me.TabC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabC.ResumeLayout(False)
        Me.TabControlPanel2.ResumeLayout(False)
        Me.pnlNS.ResumeLayout(False)
        CType(Me.chkAlls.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNSmsg01.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNSmsg02.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx16.ResumeLayout(False)
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprRecord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprRecord_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx14.ResumeLayout(False)
        Me.PanelEx12.ResumeLayout(False)
        Me.TabControlPanel1.ResumeLayout(False)
        Me.panel_kind.ResumeLayout(False)
        Me.PanelEx21.ResumeLayout(False)
        Me.PanelEx8.ResumeLayout(False)
        Me.PanelEx6.ResumeLayout(False)
        CType(Me.dtpRlTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx20.ResumeLayout(False)
        CType(Me.pb_RlpSign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx19.ResumeLayout(False)
        CType(Me.pb_RliSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpRlYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx4.ResumeLayout(False)
        CType(Me.dtpEfTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx18.ResumeLayout(False)
        CType(Me.pb_efpSign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx17.ResumeLayout(False)
        CType(Me.pb_efisign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpEfYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.pnl_R_01.ResumeLayout(False)
        Me.pnl_R_01.PerformLayout()
        CType(Me.chkSugaBool.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpWrTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpWrYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
