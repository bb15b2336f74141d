''' <summary>
''' The Data Integrity Check shows this form for progress through its labels and two progress bars.
''' </summary>
Public Class formProgressBar2

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
