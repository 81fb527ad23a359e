Namespace Whisper
Public Class frmGroupPermission

    ''' <summary>
    ''' Controls stay Nothing until InitializeComponent runs, so set them afterwards.
    ''' </summary>
    Sub New(ByVal SelectedItems As ListView.SelectedListViewItemCollection, ByVal grpID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
End Namespace
