''' <summary>
''' Construction runs the base constructor, then InitializeComponent, on each new instance.
''' </summary>
Public Class formProgressBar

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
