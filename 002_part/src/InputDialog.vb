''' <summary>
''' Construction runs the base constructor first, then InitializeComponent on the new instance.
''' </summary>
Public Class InputDialog

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
