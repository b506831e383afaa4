' Stands in for DevExpress.Utils appearance settings (AppearanceObject, its Options, SvgImageColorizationMode): a
' back colour, fore colour or font whose Use flag is set is passed on to the owning control.
Namespace DevExpress.Utils

    Public Enum SvgImageColorizationMode
        CommonPalette
        Full
    End Enum

    Public Class AppearanceOptions
        Private ReadOnly owner As AppearanceObject
        Private font, back, fore As Boolean

        Friend Sub New(owner As AppearanceObject)
            Me.owner = owner
        End Sub

        Public Property UseFont As Boolean
            Get
                Return font
            End Get
            Set(value As Boolean)
                font = value
                owner.Apply()
            End Set
        End Property

        Public Property UseBackColor As Boolean
            Get
                Return back
            End Get
            Set(value As Boolean)
                back = value
                owner.Apply()
            End Set
        End Property

        Public Property UseForeColor As Boolean
            Get
                Return fore
            End Get
            Set(value As Boolean)
                fore = value
                owner.Apply()
            End Set
        End Property
    End Class

    Public Class AppearanceObject
        Private ReadOnly target As Control
        Private fnt As Font
        Private back, fore As Color

        Public ReadOnly Property Options As AppearanceOptions

        Public Sub New(target As Control)
            Me.target = target
            Options = New AppearanceOptions(Me)
        End Sub

        Public Property Font As Font
            Get
                Return If(fnt, target.Font)
            End Get
            Set(value As Font)
                fnt = value
                Apply()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return back
            End Get
            Set(value As Color)
                back = value
                Apply()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return fore
            End Get
            Set(value As Color)
                fore = value
                Apply()
            End Set
        End Property

        ''' <summary>
        ''' A colour or font set here reaches the control only while its Use flag is also true, and
        ''' clearing a flag leaves the control as it is. Unlike the stub, DevExpress turns the Use
        ''' flag on by itself when the property is set, and drops the setting again when the flag is
        ''' cleared.
        ''' </summary>
        Friend Sub Apply()
            If Options.UseFont AndAlso fnt IsNot Nothing Then target.Font = fnt
            If Options.UseBackColor AndAlso Not back.IsEmpty Then target.BackColor = back
            If Options.UseForeColor AndAlso Not fore.IsEmpty Then target.ForeColor = fore
        End Sub
    End Class

End Namespace
