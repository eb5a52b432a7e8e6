' Form whose constructor only builds the designer-defined layout through InitializeComponent.
Partial Public Class AboutDialog
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#End Region

End Class
