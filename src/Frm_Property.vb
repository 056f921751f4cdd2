#Region "IMPORTS"

Imports WebControl

#End Region

''' <summary>
''' Shows the fields of one data row taken from another form's dataset. The caller must call
''' SendOption after creating the form, because nothing else fills the labels.
''' </summary>
Public Class Frm_Property

#Region "Variable Declaration"
    ''' <summary>
    ''' Id of the row that FillDetails looks up. It stays 0 until SendOption sets it.
    ''' </summary>
    Private mdl_Id As Integer = 0
    ''' <summary>
    ''' Chooses the source table: "NewTagging1" (the notes tagging form's name for itself) or "TagNotes".
    ''' </summary>
    Private FormType As String

#End Region

#Region "OPTION SEND FUNCTIONS"
    ''' <summary>
    ''' Stores both values and then loads the labels at once, so they must be correct in this call.
    ''' </summary>
    Public Sub SendOption(ByVal id As Integer, ByVal frmType As String)
        mdl_Id = id
        FormType = frmType
        FillDetails()
    End Sub
#End Region

#Region "To fill property"

    Private Sub FillDetails()
        Try
            Dim dw_TagDetails As DataRow
            If FormType = "NewTagging1" Then
                ' Select filters with a string such as "Id = 42" and takes the first match. If no
                ' row matches, indexing (0) throws, and the Catch leaves the designer text in
                ' place.
                dw_TagDetails = mdl_GlobalObjects.obj_frm_NewTagging1.ds.Tables("MasterTreeCalNew").Select("Id = " & mdl_Id.ToString())(0)
            ElseIf FormType = "TagNotes" Then
                dw_TagDetails = mdl_GlobalObjects.obj_frm_TagNotes.ds.Tables(0).Select("Id = " & mdl_Id.ToString())(0)
            End If
            Dim TempName As String = NullCheckString(dw_TagDetails("Name"))
            txt_Desc.Text = NullCheckString(dw_TagDetails("Definition"))
            lbl_Name.Text = TempName
            lbl_DataType.Text = NullCheckString(dw_TagDetails("DataType"))
            Lbl_PeriodType.Text = NullCheckString(dw_TagDetails("PeriodType"))
            lbl_BalanceType.Text = NullCheckString(dw_TagDetails("Balance"))
            lbl_NameSpace.Text = ""
            lbl_StdLabel.Text = NullCheckString(dw_TagDetails("ActualName"))
            Lbl_TagWeight.Text = NullCheckString(dw_TagDetails("TagWeitht"))
        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region " Form Related "

    Private Sub Frm_Property_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Disposing on close means a closed instance cannot be shown again.
        Me.Dispose(True)
    End Sub

    Private Sub Frm_Property_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview, set in the designer, lets the form receive Escape even when a child control
        ' has focus.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Application.DoEvents()
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
        Application.DoEvents()
    End Sub

    Private Sub Frm_Property_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' TopMost keeps this pop-up above other windows while it is open.
        Me.TopMost = True
        Me.Focus()
        txt_Desc.ForeColor = System.Drawing.Color.DarkGray
        txt_Desc.SelectionLength() = 0
    End Sub

#End Region

End Class
