''' <summary>
''' Groups helpers for the psychology-therapy module around one main object. PsyModuleInfo stores
''' that object, and PsyModule builds a WaitControlLib from the same object, so the wait overlay is
''' shown over it.
''' </summary>
Public Class PsyModule
    Inherits PsyModuleInfo

    ' 심리치료 LoadingControl모듈
    Public WaitControl As WaitControlLib

    Public Sub New(publicMain As Object)
        MyBase.New(publicMain)
        WaitControl = New WaitControlLib(publicMain)
    End Sub

End Class


Public Class WaitControlLib
    Inherits PsyModuleInfo
    Private _waitControlManager As DevExpressLib.WaitFormL.WaitControlManager
    ''' <summary>
    ''' The manager is created on first access, so none exists until a wait overlay is needed.
    ''' </summary>
    Private ReadOnly Property WaitControlManager As DevExpressLib.WaitFormL.WaitControlManager
        Get
            If _waitControlManager Is Nothing Then
                _waitControlManager = New DevExpressLib.WaitFormL.WaitControlManager
            End If
            Return _waitControlManager
        End Get
    End Property
    Sub New(publicMain As Object)
        MyBase.New(publicMain)
    End Sub

    Sub Show(caption As String)
        ' The main object is passed as the owner, with a fixed "please wait" description under the
        ' caption.
        WaitControlManager.Show(publicMain, caption, "잠시만 기다려주세요...")
    End Sub

    Sub Hide()
        WaitControlManager.Hide()
    End Sub

    Sub Dispose()
        If WaitControlManager IsNot Nothing Then
            WaitControlManager.Dispose()
        End If
    End Sub
End Class

Public MustInherit Class PsyModuleInfo
    Public ReadOnly publicMain As Object
    Sub New(publicMain As Object)
        Me.publicMain = publicMain
    End Sub
End Class
