Namespace AppModel
    Friend Module ApplicationHost
        Public ReadOnly Property Forms As My.MyProject.MyForms
            Get
                Return My.MyProject.Forms
            End Get
        End Property

        Public ReadOnly Property Computer As My.MyComputer
            Get
                Return My.MyProject.Computer
            End Get
        End Property
    End Module
End Namespace
