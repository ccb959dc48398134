Partial Class frmProductList
    ''' <summary>The designer half has no DesignerGenerated attribute, so its controls are made here.</summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
