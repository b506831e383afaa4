' Wraps the user settings for the single-therapy screen: a chart-load flag and saved control
' sizes. One My.MySettings instance is created here and passed down, so every nested object reads
' and saves the same settings.
Imports cspModCommon

Public Class MySetting
    Private ReadOnly mySet As My.MySettings = New My.MySettings

    Friend ReadOnly TherapySettings As SingleTherapy

    Sub New()
        TherapySettings = New SingleTherapy(mySet)
    End Sub

    Friend Class SingleTherapy
        Private ReadOnly mySet As My.MySettings
        Friend ReadOnly ctrlSize As ControlsSize

        Sub New(mySet As My.MySettings)
            Me.mySet = mySet
            ctrlSize = New ControlsSize(mySet)
        End Sub

        Public Property UseChartLoad As Boolean
            Set(value As Boolean)
                mySet.st_chartLoad = value
                mySet.Save()
            End Set
            Get
                Return mySet.st_chartLoad
            End Get
        End Property

        Public Class ControlsSize
            Private ReadOnly mySet As My.MySettings

            Sub New(mySet As My.MySettings)
                Me.mySet = mySet
            End Sub

            ''' <summary>
            ''' Hands the stored size collection to modCommon for the given form.
            ''' </summary>
            Friend Sub Load(parentForm As Form)
                modCommon.ControlsSize_Load(parentForm, mySet.st_ControlsSize)
            End Sub

            ''' <summary>
            ''' Collects the form's current control sizes into the setting and persists it. The
            ''' message says the change takes effect only after reconnecting.
            ''' </summary>
            Friend Sub Save(parentForm As Form)
                modCommon.ControlsSize_MakeCollection(parentForm, mySet.st_ControlsSize)
                mySet.Save()
                modCommon.Msg("화면 저장 되었습니다. 재 접속 후 적용됩니다.", MessageBoxButtons.OK, 1, "")
            End Sub

            Friend Sub Clear()
                ' Setting the collection to Nothing and saving discards every stored size; this
                ' too applies after reconnecting.
                mySet.st_ControlsSize = Nothing
                mySet.Save()
                modCommon.Msg("화면 초기화 되었습니다. 재 접속 후 적용됩니다.", MessageBoxButtons.OK, 1, "")
            End Sub
        End Class
    End Class
End Class
