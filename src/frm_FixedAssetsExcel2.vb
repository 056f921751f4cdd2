''' <summary>
''' The fixed-assets schedule as opened when the company's settings enter previous year's fixed
''' assets too (mdl_FAType 1): frm_FixedAssetsExcel with its Previous Year column, saved to
''' PreviousLinkedAmount as well.
''' </summary>
Public Class frm_FixedAssetsExcel2
    Protected Overrides ReadOnly Property WithPreviousYear As Boolean
        Get
            Return True
        End Get
    End Property
End Class
