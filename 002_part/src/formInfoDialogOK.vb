''' <summary>
''' Holds the Data Integrity Check report in RichTextBox1 and is shown modally.
''' </summary>
Public Class formInfoDialogOK

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
