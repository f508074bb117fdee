''' <summary>
''' Progress dialog with no control box, so the code that opens it must close it.
''' </summary>
Public Class frmencstatus

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
