Namespace My.Resources

    ''' <summary>
    ''' The pictures the forms show. The image files are not part of this source, so each is a blank
    ''' placeholder of the size it is shown at.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources
        Friend ReadOnly Property Pro As Bitmap = New Bitmap(16, 16)
    End Module
End Namespace
