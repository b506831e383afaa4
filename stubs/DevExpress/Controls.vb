' Stands in for the DevExpress.XtraEditors controls: PanelControl (Panel), SimpleButton (Button), LabelControl (Label),
' CheckEdit (CheckBox; a RadioGroupIndex makes it one of a radio group among its siblings) and TextEdit (TextBox),
' with the Properties, Appearance and ImageOptions objects the designers fill in.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Private border As BorderStyles

        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New()
            Appearance = New AppearanceObject(Me)
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return border
            End Get
            Set(value As BorderStyles)
                border = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButtonImageOptions
        Private ReadOnly owner As Button
        Private align As ImageAlignToText

        ''' <summary>
        ''' ImageToTextIndent and SvgImageColorizationMode are only stored and are never applied to
        ''' the button, and ImageToTextAlignment changes the layout only for LeftCenter.
        ''' DevExpress's SimpleButton lays out and colours its image from all of these.
        ''' </summary>
        Public Property ImageToTextIndent As Integer
        Public Property SvgImageColorizationMode As SvgImageColorizationMode

        Friend Sub New(owner As Button)
            Me.owner = owner
        End Sub

        Public Property Image As Image
            Get
                Return owner.Image
            End Get
            Set(value As Image)
                owner.Image = value
            End Set
        End Property

        Public Property ImageToTextAlignment As ImageAlignToText
            Get
                Return align
            End Get
            Set(value As ImageAlignToText)
                align = value
                If value = ImageAlignToText.LeftCenter Then
                    owner.ImageAlign = ContentAlignment.MiddleLeft
                    owner.TextImageRelation = TextImageRelation.ImageBeforeText
                End If
            End Set
        End Property
    End Class

    Public Class SimpleButton
        Inherits Button

        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property ImageOptions As SimpleButtonImageOptions

        Public Sub New()
            Appearance = New AppearanceObject(Me)
            ImageOptions = New SimpleButtonImageOptions(Me)
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label

        Public ReadOnly Property Appearance As AppearanceObject

        Public Sub New()
            Appearance = New AppearanceObject(Me)
            AutoSize = True
        End Sub
    End Class

    Public Class CheckBoxOptions
        Public Property Style As CheckBoxStyle
    End Class

    ' Settings of a CheckEdit: its caption, look, and the radio group it belongs to (0 = none).
    Public Class RepositoryItemCheckEdit
        Implements ISupportInitialize

        Private ReadOnly owner As CheckEdit

        Public ReadOnly Property Appearance As AppearanceObject
        ''' <summary>
        ''' CheckBoxOptions.Style and this Appearance are stored but never drawn, so an SvgCheckBox1
        ''' style shows as a plain WinForms check box here.
        ''' </summary>
        Public ReadOnly Property CheckBoxOptions As New CheckBoxOptions
        Public Property RadioGroupIndex As Integer

        Friend Sub New(owner As CheckEdit)
            Me.owner = owner
            Appearance = New AppearanceObject(owner)
        End Sub

        Public Property Caption As String
            Get
                Return owner.Text
            End Get
            Set(value As String)
                owner.Text = value
            End Set
        End Property

        ' Between BeginInit and EndInit the editor raises no CheckedChanged.
        Friend Initializing As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
        End Sub
    End Class

    Public Class CheckEdit
        Inherits CheckBox

        Public ReadOnly Property Properties As RepositoryItemCheckEdit

        Public Sub New()
            Properties = New RepositoryItemCheckEdit(Me)
        End Sub

        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(value As Object)
                Checked = CBool(value)
            End Set
        End Property

        ' A member of a radio group is checked by a click but not unchecked by one.
        Protected Overrides Sub OnClick(e As EventArgs)
            If Properties.RadioGroupIndex > 0 AndAlso Checked Then
                AutoCheck = False
                MyBase.OnClick(e)
                AutoCheck = True
            Else
                MyBase.OnClick(e)
            End If
        End Sub

        ' Checking a member of a radio group unchecks the others of the same group and parent.
        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            If Properties.RadioGroupIndex > 0 AndAlso Checked AndAlso Parent IsNot Nothing Then
                For Each c In Parent.Controls.OfType(Of CheckEdit)()
                    If c IsNot Me AndAlso c.Properties.RadioGroupIndex = Properties.RadioGroupIndex Then c.Checked = False
                Next
            End If
            If Not Properties.Initializing Then MyBase.OnCheckedChanged(e)
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Implements ISupportInitialize

        Private ReadOnly owner As TextBox

        Friend Sub New(owner As TextBox)
            Me.owner = owner
        End Sub

        Public Property MaxLength As Integer
            Get
                Return owner.MaxLength
            End Get
            Set(value As Integer)
                owner.MaxLength = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox

        Public ReadOnly Property Properties As RepositoryItemTextEdit

        Public Sub New()
            Properties = New RepositoryItemTextEdit(Me)
        End Sub
    End Class

End Namespace
