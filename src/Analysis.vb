''' <summary>
''' Declares no members; the partial declaration supplies Dispose and InitializeComponent.
''' </summary>
Public Class Analysis

End Class
