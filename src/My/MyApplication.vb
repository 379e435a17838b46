Imports System
Imports System.Windows.Forms

Namespace My
Partial Class MyApplication

    ''' <summary>
    ''' Deletes the relative dl folder and all its contents on shutdown; the Exists check avoids an
    ''' exception when the folder is absent.
    ''' </summary>
    Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
        If System.IO.Directory.Exists("dl") Then
            System.IO.Directory.Delete("dl", True)
        End If
    End Sub
End Class
End Namespace
