''' <summary>
''' Building an instance runs the base constructor, followed by InitializeComponent, in order.
''' </summary>
Public Class formDateDialog

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
