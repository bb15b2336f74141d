''' <summary>
''' Construction calls the base constructor, then InitializeComponent, before the instance is used.
''' </summary>
Public Class formAboutDialog

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
