''' <summary>
''' A dimmed full-screen overlay behind a dialog. Callers set the shared FormType, prepare the
''' dialog's global (obj_frm_ShowCt, obj_Frm_AddFootNote or obj_Frm_Property) and show this form;
''' once shown it opens that dialog modally and closes itself when the dialog closes.
''' </summary>
Public Class Frm_Opacity
    ''' <summary>
    ''' "FillTuple" and "NewTagging1" open obj_frm_ShowCt, "FootNote" opens obj_Frm_AddFootNote, and
    ''' anything else ("Property" or unset) opens obj_Frm_Property. It is cleared once read, since the
    ''' callers that show this form modelessly for the property view do not set it.
    ''' </summary>
    Public Shared FormType As String = ""

    Private Sub Frm_Opacity_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim dlg As Form
        Dim kind As String = FormType
        FormType = ""
        Select Case kind
            Case "FillTuple", "NewTagging1"
                dlg = obj_frm_ShowCt
            Case "FootNote"
                dlg = obj_Frm_AddFootNote
            Case Else
                dlg = obj_Frm_Property
        End Select
        If dlg IsNot Nothing AndAlso Not dlg.IsDisposed Then dlg.ShowDialog(Me)
        Me.Close()
    End Sub
End Class
