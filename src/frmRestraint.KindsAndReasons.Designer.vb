Partial Class frmRestraint
    Inherits DevComponents.DotNetBar.OfficeForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeKindsAndReasons()
        Me.sprRecord_Sheet1.Rows.Get(284).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(285).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(286).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(287).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(288).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(289).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(290).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(291).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(292).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(293).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(294).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(295).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(296).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(297).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(298).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(299).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(300).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(301).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(302).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(303).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(304).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(305).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(306).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(307).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(308).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(309).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(310).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(311).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(312).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(313).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(314).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(315).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(316).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(317).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(318).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(319).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(320).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(321).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(322).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(323).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(324).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(325).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(326).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(327).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(328).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(329).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(330).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(331).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(332).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(333).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(334).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(335).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(336).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(337).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(338).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(339).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(340).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(341).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(342).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(343).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(344).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(345).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(346).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(347).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(348).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(349).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(350).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(351).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(352).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(353).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(354).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(355).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(356).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(357).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(358).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(359).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(360).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(361).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(362).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(363).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(364).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(365).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(366).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(367).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(368).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(369).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(370).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(371).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(372).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(373).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(374).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(375).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(376).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(377).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(378).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(379).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(380).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(381).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(382).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(383).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(384).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(385).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(386).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(387).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(388).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(389).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(390).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(391).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(392).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(393).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(394).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(395).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(396).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(397).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(398).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(399).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(400).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(401).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(402).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(403).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(404).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(405).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(406).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(407).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(408).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(409).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(410).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(411).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(412).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(413).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(414).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(415).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(416).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(417).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(418).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(419).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(420).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(421).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(422).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(423).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(424).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(425).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(426).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(427).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(428).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(429).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(430).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(431).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(432).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(433).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(434).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(435).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(436).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(437).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(438).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(439).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(440).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(441).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(442).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(443).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(444).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(445).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(446).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(447).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(448).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(449).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(450).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(451).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(452).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(453).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(454).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(455).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(456).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(457).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(458).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(459).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(460).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(461).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(462).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(463).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(464).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(465).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(466).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(467).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(468).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(469).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(470).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(471).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(472).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(473).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(474).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(475).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(476).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(477).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(478).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(479).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(480).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(481).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(482).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(483).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(484).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(485).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(486).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(487).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(488).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(489).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(490).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(491).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(492).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(493).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(494).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(495).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(496).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(497).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(498).Height = 25
        Me.sprRecord_Sheet1.Rows.Get(499).Height = 25
        CType(Me.sprRecord_Sheet1.SheetCornerStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).BackColor = System.Drawing.Color.Empty
        CType(Me.sprRecord_Sheet1.SheetCornerStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).ForeColor = System.Drawing.Color.Empty
        CType(Me.sprRecord_Sheet1.SheetCornerStyle, GrapeCity.Spreadsheet.Win.BaseStyleInfo).Locked = False
        Me.sprRecord_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprRecord_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.LabelX25.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX25.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.LabelX25.Location = New System.Drawing.Point(8, 10)
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.SingleLineColor = System.Drawing.Color.White
        Me.LabelX25.Size = New System.Drawing.Size(550, 30)
        Me.LabelX25.TabIndex = 38
        Me.LabelX25.Text = "※ 간호사정 실시 시간 및 혈액순환상태, 활력증후, 사지운동, 정서적 상태 확인 등" &
    " 조치 내역 기록"
        Me.LabelX25.WordWrap = True
        '
        'PanelEx13
        '
        Me.PanelEx13.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx13.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx13.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx13.Font = New System.Drawing.Font("맑은 고딕", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PanelEx13.Location = New System.Drawing.Point(20, 118)
        Me.PanelEx13.Name = "PanelEx13"
        Me.PanelEx13.Size = New System.Drawing.Size(239, 28)
        Me.PanelEx13.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx13.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx13.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx13.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx13.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx13.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.PanelEx13.Style.GradientAngle = 90
        Me.PanelEx13.TabIndex = 27
        Me.PanelEx13.Text = "격리 · 강박을 연장하는 이유 및 기록"
        '
        'PanelEx14
        '
        Me.PanelEx14.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx14.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx14.Controls.Add(Me.Rtb_ExtReason)
        Me.PanelEx14.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx14.Location = New System.Drawing.Point(37, 139)
        Me.PanelEx14.Name = "PanelEx14"
        Me.PanelEx14.Size = New System.Drawing.Size(743, 81)
        Me.PanelEx14.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx14.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx14.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx14.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx14.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx14.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx14.Style.GradientAngle = 90
        Me.PanelEx14.TabIndex = 26
        '
        'Rtb_ExtReason
        '
        Me.Rtb_ExtReason.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Rtb_ExtReason.Location = New System.Drawing.Point(14, 13)
        Me.Rtb_ExtReason.Name = "Rtb_ExtReason"
        Me.Rtb_ExtReason.Size = New System.Drawing.Size(720, 61)
        Me.Rtb_ExtReason.TabIndex = 0
        Me.Rtb_ExtReason.Text = ""
        '
        'PanelEx11
        '
        Me.PanelEx11.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx11.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx11.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx11.Font = New System.Drawing.Font("맑은 고딕", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PanelEx11.Location = New System.Drawing.Point(20, 7)
        Me.PanelEx11.Name = "PanelEx11"
        Me.PanelEx11.Size = New System.Drawing.Size(299, 28)
        Me.PanelEx11.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx11.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx11.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx11.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx11.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx11.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.PanelEx11.Style.GradientAngle = 90
        Me.PanelEx11.TabIndex = 19
        Me.PanelEx11.Text = "격리 · 강박이 필요한 구체적 상황(필요시 기재)"
        '
        'PanelEx12
        '
        Me.PanelEx12.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx12.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx12.Controls.Add(Me.Rtb_detailReason)
        Me.PanelEx12.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx12.Location = New System.Drawing.Point(37, 29)
        Me.PanelEx12.Name = "PanelEx12"
        Me.PanelEx12.Size = New System.Drawing.Size(743, 81)
        Me.PanelEx12.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx12.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx12.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx12.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx12.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx12.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx12.Style.GradientAngle = 90
        Me.PanelEx12.TabIndex = 18
        '
        'Rtb_detailReason
        '
        Me.Rtb_detailReason.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Rtb_detailReason.Location = New System.Drawing.Point(8, 10)
        Me.Rtb_detailReason.Name = "Rtb_detailReason"
        Me.Rtb_detailReason.Size = New System.Drawing.Size(726, 61)
        Me.Rtb_detailReason.TabIndex = 0
        Me.Rtb_detailReason.Text = ""
        '
        'LabelX23
        '
        Me.LabelX23.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX23.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.LabelX23.Location = New System.Drawing.Point(325, 11)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.SingleLineColor = System.Drawing.Color.White
        Me.LabelX23.Size = New System.Drawing.Size(484, 23)
        Me.LabelX23.TabIndex = 28
        Me.LabelX23.Text = "※ 격리강박은 환자관리의 편의성 및 행동문제에 대한 처벌적 조치로 시행할 수 없음"
        '
        'LabelX24
        '
        Me.LabelX24.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX24.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.LabelX24.Location = New System.Drawing.Point(268, 122)
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.SingleLineColor = System.Drawing.Color.White
        Me.LabelX24.Size = New System.Drawing.Size(545, 23)
        Me.LabelX24.TabIndex = 29
        Me.LabelX24.Text = "※ 1회 처방기준시간을 초과하여 연장하는 경우 이유 및 지시자, 수행자, 시행·해체 " &
    "시간 등 기록"
        '
        'TabItem2
        '
        Me.TabItem2.AttachedControl = Me.TabControlPanel2
        Me.TabItem2.Name = "TabItem2"
        Me.TabItem2.Text = "02"
        '
        'TabControlPanel1
        '
        Me.TabControlPanel1.Controls.Add(Me.PanelEx9)
        Me.TabControlPanel1.Controls.Add(Me.panel_kind)
        Me.TabControlPanel1.Controls.Add(Me.PanelEx7)
        Me.TabControlPanel1.Controls.Add(Me.PanelEx5)
        Me.TabControlPanel1.Controls.Add(Me.PanelEx3)
        Me.TabControlPanel1.Controls.Add(Me.PanelEx8)
        Me.TabControlPanel1.Controls.Add(Me.PanelEx6)
        Me.TabControlPanel1.Controls.Add(Me.PanelEx4)
        Me.TabControlPanel1.Controls.Add(Me.PanelEx2)
        Me.TabControlPanel1.Controls.Add(Me.PanelEx1)
        Me.TabControlPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.TabControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlPanel1.Location = New System.Drawing.Point(0, 26)
        Me.TabControlPanel1.Name = "TabControlPanel1"
        Me.TabControlPanel1.Padding = New System.Windows.Forms.Padding(1)
        Me.TabControlPanel1.Size = New System.Drawing.Size(870, 760)
        Me.TabControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TabControlPanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TabControlPanel1.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.TabControlPanel1.Style.BorderSide = CType(((DevComponents.DotNetBar.eBorderSide.Left Or DevComponents.DotNetBar.eBorderSide.Right) _
            Or DevComponents.DotNetBar.eBorderSide.Bottom), DevComponents.DotNetBar.eBorderSide)
        Me.TabControlPanel1.Style.GradientAngle = 90
        Me.TabControlPanel1.TabIndex = 1
        Me.TabControlPanel1.TabItem = Me.TabItem1
        '
        'PanelEx9
        '
        Me.PanelEx9.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx9.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx9.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx9.Font = New System.Drawing.Font("맑은 고딕", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PanelEx9.Location = New System.Drawing.Point(35, 316)
        Me.PanelEx9.Name = "PanelEx9"
        Me.PanelEx9.Size = New System.Drawing.Size(101, 28)
        Me.PanelEx9.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx9.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx9.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx9.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx9.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx9.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.PanelEx9.Style.GradientAngle = 90
        Me.PanelEx9.TabIndex = 83
        Me.PanelEx9.Text = "제한의 종류"
        '
        'panel_kind
        '
        Me.panel_kind.CanvasColor = System.Drawing.SystemColors.Control
        Me.panel_kind.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.panel_kind.Controls.Add(Me.chk_kind03)
        Me.panel_kind.Controls.Add(Me.PanelEx21)
        Me.panel_kind.Controls.Add(Me.LabelX22)
        Me.panel_kind.Controls.Add(Me.chk_kind01_01)
        Me.panel_kind.Controls.Add(Me.chk_kind02_04)
        Me.panel_kind.Controls.Add(Me.chk_kind02_03)
        Me.panel_kind.Controls.Add(Me.chk_kind02_02)
        Me.panel_kind.Controls.Add(Me.chk_kind02_01)
        Me.panel_kind.Controls.Add(Me.chk_kind02)
        Me.panel_kind.Controls.Add(Me.chk_kind01)
        Me.panel_kind.DisabledBackColor = System.Drawing.Color.Empty
        Me.panel_kind.Location = New System.Drawing.Point(55, 331)
        Me.panel_kind.Name = "panel_kind"
        Me.panel_kind.Size = New System.Drawing.Size(776, 165)
        Me.panel_kind.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.panel_kind.Style.BackColor1.Color = System.Drawing.Color.White
        Me.panel_kind.Style.BackColor2.Color = System.Drawing.Color.White
        Me.panel_kind.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.panel_kind.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.panel_kind.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.panel_kind.Style.GradientAngle = 90
        Me.panel_kind.TabIndex = 84
        '
        'chk_kind03
        '
        '
        '
        '
        Me.chk_kind03.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind03.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_kind03.Location = New System.Drawing.Point(387, 19)
        Me.chk_kind03.Name = "chk_kind03"
        Me.chk_kind03.Size = New System.Drawing.Size(113, 23)
        Me.chk_kind03.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind03.TabIndex = 27
        Me.chk_kind03.Text = "격리 + 강박"
        '
        'PanelEx21
        '
        Me.PanelEx21.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx21.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx21.Controls.Add(Me.chk_kind02_01_B)
        Me.PanelEx21.Controls.Add(Me.chk_kind02_01_A)
        Me.PanelEx21.Controls.Add(Me.LabelX18)
        Me.PanelEx21.Controls.Add(Me.LabelX19)
        Me.PanelEx21.Controls.Add(Me.chk_kind02_01_C)
        Me.PanelEx21.Controls.Add(Me.chk_kind02_01_D)
        Me.PanelEx21.Controls.Add(Me.LabelX21)
        Me.PanelEx21.Controls.Add(Me.chk_kind02_01_E)
        Me.PanelEx21.Controls.Add(Me.txt_kind02_01_EText)
        Me.PanelEx21.Controls.Add(Me.LabelX20)
        Me.PanelEx21.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx21.Location = New System.Drawing.Point(273, 47)
        Me.PanelEx21.Name = "PanelEx21"
        Me.PanelEx21.Size = New System.Drawing.Size(500, 30)
        Me.PanelEx21.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx21.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx21.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx21.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.PanelEx21.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx21.Style.GradientAngle = 90
        Me.PanelEx21.TabIndex = 23
        '
        'chk_kind02_01_B
        '
        '
        '
        '
        Me.chk_kind02_01_B.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind02_01_B.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_kind02_01_B.Location = New System.Drawing.Point(87, 2)
        Me.chk_kind02_01_B.Name = "chk_kind02_01_B"
        Me.chk_kind02_01_B.Size = New System.Drawing.Size(67, 23)
        Me.chk_kind02_01_B.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind02_01_B.TabIndex = 7
        Me.chk_kind02_01_B.Text = "3포인트"
        '
        'chk_kind02_01_A
        '
        '
        '
        '
        Me.chk_kind02_01_A.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind02_01_A.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_kind02_01_A.Location = New System.Drawing.Point(16, 2)
        Me.chk_kind02_01_A.Name = "chk_kind02_01_A"
        Me.chk_kind02_01_A.Size = New System.Drawing.Size(67, 23)
        Me.chk_kind02_01_A.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind02_01_A.TabIndex = 4
        Me.chk_kind02_01_A.Text = "2포인트"
        '
        'LabelX18
        '
        '
        '
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Location = New System.Drawing.Point(1, 2)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(13, 23)
        Me.LabelX18.TabIndex = 5
        Me.LabelX18.Text = "["
        '
        'LabelX19
        '
        '
        '
        '
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Location = New System.Drawing.Point(476, 4)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(10, 23)
        Me.LabelX19.TabIndex = 6
        Me.LabelX19.Text = ")"
        '
        'chk_kind02_01_C
        '
        '
        '
        '
        Me.chk_kind02_01_C.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind02_01_C.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_kind02_01_C.Location = New System.Drawing.Point(160, 2)
        Me.chk_kind02_01_C.Name = "chk_kind02_01_C"
        Me.chk_kind02_01_C.Size = New System.Drawing.Size(67, 23)
        Me.chk_kind02_01_C.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind02_01_C.TabIndex = 8
        Me.chk_kind02_01_C.Text = "4포인트"
        '
        'chk_kind02_01_D
        '
        '
        '
        '
        Me.chk_kind02_01_D.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind02_01_D.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_kind02_01_D.Location = New System.Drawing.Point(227, 2)
        Me.chk_kind02_01_D.Name = "chk_kind02_01_D"
        Me.chk_kind02_01_D.Size = New System.Drawing.Size(96, 23)
        Me.chk_kind02_01_D.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind02_01_D.TabIndex = 9
        Me.chk_kind02_01_D.Text = "5포인트 이상"
        '
        'LabelX21
        '
        '
        '
        '
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Location = New System.Drawing.Point(482, 4)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(13, 23)
        Me.LabelX21.TabIndex = 17
        Me.LabelX21.Text = "]"
        '
        'chk_kind02_01_E
        '
        '
        '
        '
        Me.chk_kind02_01_E.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind02_01_E.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_kind02_01_E.Location = New System.Drawing.Point(324, 2)
        Me.chk_kind02_01_E.Name = "chk_kind02_01_E"
        Me.chk_kind02_01_E.Size = New System.Drawing.Size(53, 23)
        Me.chk_kind02_01_E.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind02_01_E.TabIndex = 11
        Me.chk_kind02_01_E.Text = "기타"
        '
        'txt_kind02_01_EText
        '
        '
        '
        '
        Me.txt_kind02_01_EText.Border.Class = "TextBoxBorder"
        Me.txt_kind02_01_EText.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_kind02_01_EText.Enabled = False
        Me.txt_kind02_01_EText.Location = New System.Drawing.Point(378, 4)
        Me.txt_kind02_01_EText.Name = "txt_kind02_01_EText"
        Me.txt_kind02_01_EText.PreventEnterBeep = True
        Me.txt_kind02_01_EText.Size = New System.Drawing.Size(96, 21)
        Me.txt_kind02_01_EText.TabIndex = 15
        '
        'LabelX20
        '
        '
        '
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Location = New System.Drawing.Point(367, 1)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(13, 23)
        Me.LabelX20.TabIndex = 16
        Me.LabelX20.Text = "("
        '
        'LabelX22
        '
        '
        '
        '
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Location = New System.Drawing.Point(212, 135)
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Size = New System.Drawing.Size(137, 23)
        Me.LabelX22.TabIndex = 22
        Me.LabelX22.Text = "※ 중복 선택 가능"
        '
        'chk_kind01_01
        '
        '
        '
        '
        Me.chk_kind01_01.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind01_01.Location = New System.Drawing.Point(40, 47)
        Me.chk_kind01_01.Name = "chk_kind01_01"
        Me.chk_kind01_01.Size = New System.Drawing.Size(119, 23)
        Me.chk_kind01_01.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind01_01.TabIndex = 21
        Me.chk_kind01_01.Text = "주사제 사용 여부"
        '
        'chk_kind02_04
        '
        '
        '
        '
        Me.chk_kind02_04.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind02_04.Location = New System.Drawing.Point(214, 106)
        Me.chk_kind02_04.Name = "chk_kind02_04"
        Me.chk_kind02_04.Size = New System.Drawing.Size(119, 23)
        Me.chk_kind02_04.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind02_04.TabIndex = 20
        Me.chk_kind02_04.Text = "주사제 사용 여부"
        '
        'chk_kind02_03
        '
        '
        '
        '
        Me.chk_kind02_03.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind02_03.Location = New System.Drawing.Point(288, 77)
        Me.chk_kind02_03.Name = "chk_kind02_03"
        Me.chk_kind02_03.Size = New System.Drawing.Size(79, 23)
        Me.chk_kind02_03.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind02_03.TabIndex = 19
        Me.chk_kind02_03.Text = "보호조끼"
        '
        'chk_kind02_02
        '
        '
        '
        '
        Me.chk_kind02_02.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind02_02.Location = New System.Drawing.Point(214, 77)
        Me.chk_kind02_02.Name = "chk_kind02_02"
        Me.chk_kind02_02.Size = New System.Drawing.Size(63, 23)
        Me.chk_kind02_02.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind02_02.TabIndex = 18
        Me.chk_kind02_02.Text = "보호복"
        '
        'chk_kind02_01
        '
        '
        '
        '
        Me.chk_kind02_01.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind02_01.Location = New System.Drawing.Point(214, 48)
        Me.chk_kind02_01.Name = "chk_kind02_01"
        Me.chk_kind02_01.Size = New System.Drawing.Size(63, 23)
        Me.chk_kind02_01.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind02_01.TabIndex = 3
        Me.chk_kind02_01.Text = "억제대"
        '
        'chk_kind02
        '
        '
        '
        '
        Me.chk_kind02.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind02.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_kind02.Location = New System.Drawing.Point(207, 19)
        Me.chk_kind02.Name = "chk_kind02"
        Me.chk_kind02.Size = New System.Drawing.Size(57, 23)
        Me.chk_kind02.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind02.TabIndex = 2
        Me.chk_kind02.Text = "강박"
        '
        'chk_kind01
        '
        '
        '
        '
        Me.chk_kind01.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_kind01.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.chk_kind01.Location = New System.Drawing.Point(40, 19)
        Me.chk_kind01.Name = "chk_kind01"
        Me.chk_kind01.Size = New System.Drawing.Size(58, 23)
        Me.chk_kind01.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_kind01.TabIndex = 1
        Me.chk_kind01.Text = "격리"
        '
        'PanelEx7
        '
        Me.PanelEx7.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx7.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx7.Font = New System.Drawing.Font("맑은 고딕", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PanelEx7.Location = New System.Drawing.Point(35, 506)
        Me.PanelEx7.Name = "PanelEx7"
        Me.PanelEx7.Size = New System.Drawing.Size(176, 28)
        Me.PanelEx7.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx7.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx7.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx7.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx7.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.PanelEx7.Style.GradientAngle = 90
        Me.PanelEx7.TabIndex = 60
        Me.PanelEx7.Text = "격리 · 강박이 필요한 이유"
        '
        'PanelEx5
        '
        Me.PanelEx5.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx5.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx5.Font = New System.Drawing.Font("맑은 고딕", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PanelEx5.Location = New System.Drawing.Point(35, 215)
        Me.PanelEx5.Name = "PanelEx5"
        Me.PanelEx5.Size = New System.Drawing.Size(59, 28)
        Me.PanelEx5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx5.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx5.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx5.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx5.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.PanelEx5.Style.GradientAngle = 90
        Me.PanelEx5.TabIndex = 56
        Me.PanelEx5.Text = "해제"
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx3.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx3.Font = New System.Drawing.Font("맑은 고딕", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PanelEx3.Location = New System.Drawing.Point(35, 114)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(59, 28)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx3.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx3.Style.ForeColor.Color = System.Drawing.Color.Black
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 52
        Me.PanelEx3.Text = "시행"
        '
        'PanelEx8
        '
        Me.PanelEx8.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx8.Controls.Add(Me.chk_Reason07)
        Me.PanelEx8.Controls.Add(Me.chk_Reason06)
        Me.PanelEx8.Controls.Add(Me.chk_Reason05)
        Me.PanelEx8.Controls.Add(Me.chk_Reason04)
        Me.PanelEx8.Controls.Add(Me.chk_Reason03)
        Me.PanelEx8.Controls.Add(Me.chk_Reason02)
        Me.PanelEx8.Controls.Add(Me.chk_Reason01)
        Me.PanelEx8.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx8.Location = New System.Drawing.Point(55, 521)
        Me.PanelEx8.Name = "PanelEx8"
        Me.PanelEx8.Size = New System.Drawing.Size(776, 227)
        Me.PanelEx8.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx8.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx8.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx8.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx8.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx8.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx8.Style.GradientAngle = 90
        Me.PanelEx8.TabIndex = 32
        '
        'chk_Reason07
        '
        '
        '
        '
        Me.chk_Reason07.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Reason07.Location = New System.Drawing.Point(40, 159)
        Me.chk_Reason07.Name = "chk_Reason07"
        Me.chk_Reason07.Size = New System.Drawing.Size(693, 23)
        Me.chk_Reason07.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Reason07.TabIndex = 6
        Me.chk_Reason07.Text = "환자가 스스로 충동을 조절할 수 없다고 느껴 격리를 요구"
        '
        'chk_Reason06
        '
        '
        '
        '
        Me.chk_Reason06.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Reason06.Location = New System.Drawing.Point(40, 185)
        Me.chk_Reason06.Name = "chk_Reason06"
        Me.chk_Reason06.Size = New System.Drawing.Size(693, 23)
        Me.chk_Reason06.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Reason06.TabIndex = 5
        Me.chk_Reason06.Text = "환자가 스스로 충동을 조절할 수 없다고 느껴 강박을 요구"
        '
        'chk_Reason05
        '
        '
        '
        '
        Me.chk_Reason05.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Reason05.Location = New System.Drawing.Point(40, 133)
        Me.chk_Reason05.Name = "chk_Reason05"
        Me.chk_Reason05.Size = New System.Drawing.Size(693, 23)
        Me.chk_Reason05.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Reason05.TabIndex = 4
        Me.chk_Reason05.Text = "질병과 관련하여 지나친 자극을 줄여 자타해 위험성을 감소시킬 필요가 높음"
        '
        'chk_Reason04
        '
        '
        '
        '
        Me.chk_Reason04.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Reason04.Location = New System.Drawing.Point(40, 107)
        Me.chk_Reason04.Name = "chk_Reason04"
        Me.chk_Reason04.Size = New System.Drawing.Size(693, 23)
        Me.chk_Reason04.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Reason04.TabIndex = 3
        Me.chk_Reason04.Text = "기물파손 등 병동환경을 심각하게 훼손할 가능성이 높음"
        '
        'chk_Reason03
        '
        '
        '
        '
        Me.chk_Reason03.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Reason03.Location = New System.Drawing.Point(40, 81)
        Me.chk_Reason03.Name = "chk_Reason03"
        Me.chk_Reason03.Size = New System.Drawing.Size(693, 23)
        Me.chk_Reason03.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Reason03.TabIndex = 2
        Me.chk_Reason03.Text = "정신적 및 신체적으로 환자 스스로의 건강을 심각하게 해할 우려가 높음"
        '
        'chk_Reason02
        '
        '
        '
        '
        Me.chk_Reason02.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Reason02.Location = New System.Drawing.Point(40, 55)
        Me.chk_Reason02.Name = "chk_Reason02"
        Me.chk_Reason02.Size = New System.Drawing.Size(693, 23)
        Me.chk_Reason02.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Reason02.TabIndex = 1
        Me.chk_Reason02.Text = "폭력성이 높아 다른 사람을 해할 위험이 높음"
        '
        'chk_Reason01
        '
        '
        '
        '
        Me.chk_Reason01.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chk_Reason01.Location = New System.Drawing.Point(40, 29)
        Me.chk_Reason01.Name = "chk_Reason01"
        Me.chk_Reason01.Size = New System.Drawing.Size(693, 23)
        Me.chk_Reason01.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chk_Reason01.TabIndex = 0
        Me.chk_Reason01.Text = "자살 또는 자해의 위험이 높음"
        '
        'PanelEx6
        '
        Me.PanelEx6.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx6.Controls.Add(Me.lblHjNow)
        Me.PanelEx6.Controls.Add(Me.lblHjx)
        Me.PanelEx6.Controls.Add(Me.lblRliSearch)
        Me.PanelEx6.Controls.Add(Me.lblRlpSearch)
        Me.PanelEx6.Controls.Add(Me.dtpRlTime)
        Me.PanelEx6.Controls.Add(Me.lblRlpSdel)
        Me.PanelEx6.Controls.Add(Me.lblRliSdel)
        Me.PanelEx6.Controls.Add(Me.PanelEx20)
        Me.PanelEx6.Controls.Add(Me.PanelEx19)
        Me.PanelEx6.Controls.Add(Me.txtRlpp2)
        Me.PanelEx6.Controls.Add(Me.txtRlpp1)
        Me.PanelEx6.Controls.Add(Me.lblRlpSign)
        Me.PanelEx6.Controls.Add(Me.lblRliSign)
        Me.PanelEx6.Controls.Add(Me.LabelX13)
        Me.PanelEx6.Controls.Add(Me.LabelX14)
        Me.PanelEx6.Controls.Add(Me.LabelX15)
        Me.PanelEx6.Controls.Add(Me.txtRlperformer)
        Me.PanelEx6.Controls.Add(Me.dtpRlYmd)
        Me.PanelEx6.Controls.Add(Me.LabelX16)
        Me.PanelEx6.Controls.Add(Me.txtRlindicator)
        Me.PanelEx6.Controls.Add(Me.LabelX17)
        Me.PanelEx6.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx6.Location = New System.Drawing.Point(55, 230)
        Me.PanelEx6.Name = "PanelEx6"
        Me.PanelEx6.Size = New System.Drawing.Size(776, 78)
        Me.PanelEx6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx6.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx6.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx6.Style.BorderColor.Color = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelEx6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx6.Style.GradientAngle = 90
        Me.PanelEx6.TabIndex = 24
        '
        'lblHjNow
        '
        Me.lblHjNow.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblHjNow.BackgroundImage = Global.cyroTix.My.Resources.Resources.nicon
        Me.lblHjNow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        '
        '
        '
        Me.lblHjNow.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblHjNow.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblHjNow.ForeColor = System.Drawing.Color.White
        Me.lblHjNow.Location = New System.Drawing.Point(203, 42)
        Me.lblHjNow.Name = "lblHjNow"
        Me.lblHjNow.Size = New System.Drawing.Size(20, 21)
        Me.lblHjNow.TabIndex = 547
        Me.lblHjNow.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lblHjx
        '
        Me.lblHjx.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblHjx.BackgroundImage = Global.cyroTix.My.Resources.Resources.xicon
        Me.lblHjx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        '
        '
        '
        Me.lblHjx.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblHjx.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
    End Sub


End Class
