Namespace LightingControl
    Partial Public Class DeviceConfigForm
        Inherits System.Windows.Forms.Form

        'Обязательно для конструктора форм Windows Forms
        Private _isLoaded As Boolean = False
        Private _isReady As Boolean = True

        Public Sub New()
            Bootstrap.Initialize()
            InitializeComponent()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(e As Boolean)
            Try
                ' Components are disposed only on explicit disposal, never from the finalizer.
                If e AndAlso _components IsNot Nothing Then
                    _components.Dispose()
                End If
            Finally
                ' In Finally so the base form is released even if disposing components throws.
                MyBase.Dispose(e)
            End Try
        End Sub

    End Class
End Namespace
