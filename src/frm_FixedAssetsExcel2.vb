''' <summary>
''' The fixed-assets schedule as opened when the company's settings keep previous year's
''' fixed-asset details (mdl_FAType 1): the same grid over FixedAssets as frm_FixedAssetsExcel,
''' from which it inherits loading and saving.
''' </summary>
Public Class frm_FixedAssetsExcel2
End Class
