''' <summary>
''' The constructor chains to the base constructor and then runs InitializeComponent.
''' </summary>
Public Class formDataDisplay

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
