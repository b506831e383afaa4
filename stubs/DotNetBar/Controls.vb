' Stands in for the DotNetBar editors in DevComponents.DotNetBar.Controls: CheckBoxX (which can act as a radio button
' among its siblings), TextBoxX, ComboBoxEx, RichTextBoxEx and the on/off SwitchButton.
Namespace DevComponents.DotNetBar.Controls

    Public Class CheckBoxX
        Inherits CheckBox

        Private boxStyle As eCheckBoxStyle

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle

        Public Sub New()
            BackColor = Color.Transparent
        End Sub

        Public Property CheckBoxStyle As eCheckBoxStyle
            Get
                Return boxStyle
            End Get
            Set(value As eCheckBoxStyle)
                boxStyle = value
                AutoCheck = value <> eCheckBoxStyle.RadioButton
                Invalidate()
            End Set
        End Property

        ' "Y" when checked, "N" when not.
        Public Property CheckValue As Object
            Get
                ' DotNetBar's CheckBoxX takes these from its CheckValueChecked and
                ' CheckValueUnchecked properties, which default to "Y" and "N". This stub fixes
                ' the two values, so setting any value other than "Y" unchecks the box.
                Return If(Checked, "Y", "N")
            End Get
            Set(value As Object)
                Checked = Object.Equals(value, "Y")
            End Set
        End Property

        Public Property TextColor As Color
            Get
                Return ForeColor
            End Get
            Set(value As Color)
                ForeColor = value
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            If boxStyle = eCheckBoxStyle.RadioButton Then Checked = True
            MyBase.OnClick(e)
        End Sub

        ' A checked radio button unchecks the other radio-style CheckBoxX controls of the same parent.
        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            If boxStyle = eCheckBoxStyle.RadioButton AndAlso Checked AndAlso Parent IsNot Nothing Then
                For Each c In Parent.Controls.OfType(Of CheckBoxX)()
                    If c IsNot Me AndAlso c.boxStyle = eCheckBoxStyle.RadioButton Then c.Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If boxStyle <> eCheckBoxStyle.RadioButton Then
                MyBase.OnPaint(e)
                Return
            End If
            OnPaintBackground(e)
            Dim size = RadioButtonRenderer.GetGlyphSize(e.Graphics, VisualStyles.RadioButtonState.UncheckedNormal)
            Dim glyph As New Point(0, (Height - size.Height) \ 2)
            Dim state = If(Checked, VisualStyles.RadioButtonState.CheckedNormal, VisualStyles.RadioButtonState.UncheckedNormal)
            If Not Enabled Then state = If(Checked, VisualStyles.RadioButtonState.CheckedDisabled, VisualStyles.RadioButtonState.UncheckedDisabled)
            RadioButtonRenderer.DrawRadioButton(e.Graphics, glyph, state)
            Dim textRect As New Rectangle(size.Width + 3, 0, Width - size.Width - 3, Height)
            TextRenderer.DrawText(e.Graphics, Text, Font, textRect, If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End Sub
    End Class

    Public Class TextBoxX
        Inherits TextBox

        Public ReadOnly Property Border As New ElementStyle
        Public Property PreventEnterBeep As Boolean
        ''' <summary>
        ''' DisabledBackColor is only stored here and the box keeps the usual WinForms disabled
        ''' colour. DotNetBar's TextBoxX paints a disabled box with this colour.
        ''' </summary>
        Public Property DisabledBackColor As Color

        ' With PreventEnterBeep, Enter in a one-line box is consumed after the KeyPress handlers have seen it.
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If PreventEnterBeep AndAlso Not Multiline AndAlso e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
        End Sub
    End Class

    Public Class ComboBoxEx
        Inherits ComboBox

        Public Property Style As eDotNetBarStyle

        ' An owner-drawn ComboBoxEx draws its own items.
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 Then TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
            e.DrawFocusRectangle()
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    Public Class RichTextBoxEx
        Inherits RichTextBox

        Public ReadOnly Property BackgroundStyle As New ElementStyle
    End Class

    ' An on/off toggle: a push-like CheckBox showing ON or OFF; Value is its state.
    Public Class SwitchButton
        Inherits CheckBox

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' SwitchWidth is stored but unused, because this stub shows a push-style button with fixed
        ''' ON/OFF text rather than DotNetBar's drawn sliding switch.
        ''' </summary>
        Public Property SwitchWidth As Integer

        Public Event ValueChanged As EventHandler

        Public Sub New()
            Appearance = System.Windows.Forms.Appearance.Button
            TextAlign = ContentAlignment.MiddleCenter
            Text = "OFF"
        End Sub

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            Text = If(Checked, "ON", "OFF")
            MyBase.OnCheckedChanged(e)
            RaiseEvent ValueChanged(Me, e)
        End Sub
    End Class

End Namespace
