''' <summary>
''' The About box: the product name (else the assembly name) and version read from the program's
''' assembly.
''' </summary>
Public Class frm_Aboutus

    Private Sub frm_Aboutus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbl_Product.Text = IIf(My.Application.Info.ProductName <> "", My.Application.Info.ProductName, My.Application.Info.AssemblyName)
        lbl_Version.Text = "Version " & My.Application.Info.Version.ToString
    End Sub
End Class
