Partial Public Class Frm_CompanyMas
    Inherits System.Windows.Forms.Form

    '''<summary>
    ''' Close this Form
    ''' </summary>
    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()

    End Sub

    '''<summary>
    ''' On Closing of this Form, release the resources help by this form.
    ''' </summary>
    Private Sub Frm_CompanyMas_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is disposed as it closes, so this instance cannot be shown again afterwards.
        Me.Dispose(True)
    End Sub

    '''<summary>
    ''' This form will populate the values like various drop down lists, combo box..etc
    ''' It will call other functions if any data need to be populated.
    ''' </summary>
    Private Sub Frm_CompanyMas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        TypeOfCashFlow()
        DBName = "Template.mdb"
        ' The placeholder goes in at index 0 and is then selected, so no company type is chosen
        ' until the user picks one.
        cmb_comptype.Items.Insert(0, "--select--")
        cmb_comptype.SelectedIndex = 0
        ' Each format and report-nature combo starts on its first item.
        cmb_TypeOfBalanceSheet.SelectedIndex = 0
        cmb_TypeOfIncomeStatement.SelectedIndex = 0
        cmb_NatureOfReport.SelectedIndex = 0
        BindCountry()
        GetComps()
        ' For a new company, only the update flag is cleared and every field keeps the defaults
        ' set above. Otherwise the existing company's record and then its display name are loaded
        ' over those defaults.
        If glb_newcomp = True Then
            GlobalComp_update = False
        Else

            LoadcomData()
            loaddisplayname()
        End If
    End Sub
End Class
