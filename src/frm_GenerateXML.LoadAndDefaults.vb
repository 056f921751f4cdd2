Imports System.ComponentModel
Imports WebControl
Imports AdvancedDataGridView

Partial Public Class frm_GenerateXML
    Inherits System.Windows.Forms.Form

    Public WithEvents WebCombo1 As WebControl.WebCombo
    Public WithEvents WebTextBox1 As WebControl.WebTextBox
    Public WithEvents dte_CStart As System.Windows.Forms.DateTimePicker
    Public WithEvents dte_CMeetng As System.Windows.Forms.DateTimePicker
    Public WithEvents dte_CEnd As System.Windows.Forms.DateTimePicker
    Public WithEvents dte_OEnd As System.Windows.Forms.DateTimePicker
    Public WithEvents dte_OStart As System.Windows.Forms.DateTimePicker
    Public WithEvents dte_PEnd As System.Windows.Forms.DateTimePicker
    Public WithEvents dte_PStart As System.Windows.Forms.DateTimePicker
    Public WithEvents dte_CClosureEnd As System.Windows.Forms.DateTimePicker
    Public WithEvents dte_CClosureStart As System.Windows.Forms.DateTimePicker
    Public WithEvents dte_PMeetng As System.Windows.Forms.DateTimePicker
    Public WithEvents Chk_YrOfOp As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Matches the name with case and surrounding spaces ignored, because both the argument and
    ''' each literal are lowercased and trimmed, so " nameofcompany " returns NameOfCompany. An
    ''' unknown name returns an empty string.
    ''' </summary>
    Private Function CheckIfPredefined(ByVal name As String) As String
        Select Case name.ToLower.Trim
            Case "NameOfCompany".ToLower.Trim
                Return NameOfCompany
            Case "CorporateIdentityNumber".ToLower.Trim
                Return CorporateIdentityNumber
            Case "PermanentAccountNumberOfEntity".ToLower.Trim
                Return PermanentAccountNumberOfEntity
            Case "AddressOfRegisteredOfficeOfCompany".ToLower.Trim
                Return AddressOfRegisteredOfficeOfCompany
            Case "NatureOfReportStandaloneConsolidated".ToLower.Trim
                Return NatureOfReportStandaloneConsolidated
            Case "ContentOfReport".ToLower.Trim
                Return ContentOfReport
            Case "DescriptionOfPresentationCurrency".ToLower.Trim
                Return DescriptionOfPresentationCurrency
            Case "TypeOfBalanceSheet".ToLower.Trim
                Return TypeOfBalanceSheet
            Case "TypeOfCashFlowStatement".ToLower.Trim
                Return TypeOfCashFlowStatement
            Case "LevelOfRoundingUsedInFinancialStatements".ToLower.Trim
                ' Maps the numeric rounding level to its label. For example, 0 or 1 gives
                ' "Actual", 3 gives "Lakhs" and 6 gives "Billions". A level outside 0 to 6 matches
                ' no branch and drops through to the final empty-string return.
                If LevelOfRoundingUsedInFinancialStatements = 0 Or LevelOfRoundingUsedInFinancialStatements = 1 Then
                    Return "Actual"
                ElseIf LevelOfRoundingUsedInFinancialStatements = 2 Then
                    Return "Thousands"
                ElseIf LevelOfRoundingUsedInFinancialStatements = 3 Then
                    Return "Lakhs"
                ElseIf LevelOfRoundingUsedInFinancialStatements = 4 Then
                    Return "Millions"
                ElseIf LevelOfRoundingUsedInFinancialStatements = 5 Then
                    Return "Crores"
                ElseIf LevelOfRoundingUsedInFinancialStatements = 6 Then
                    Return "Billions"
                End If
            Case "TypeOfIndustry".ToLower.Trim
                Return TypeOfIndustry
            Case "TypeOfIncomeStatement".ToLower.Trim
                Return TypeOfIncomeStatement
            Case Else
                Return ""
        End Select
        ' Reached only when the rounding case matched a level outside 0 to 6.
        Return ""
    End Function

    ''' <summary>
    ''' Rebuilds HT from scratch on each call, mapping the first element of each tree node's Tag to
    ''' that row's index. It has to run again whenever rows are added, removed or reordered, or the
    ''' stored indexes will point at the wrong rows.
    ''' </summary>
    Private Sub Refreshtable()
        Dim row As DataGridViewRow
        HT = New Hashtable
        For Each row In Trv_cal.Rows
            Try
                ' Val turns the Tag's first element into a Double, so a Tag of "12" stores key
                ' 12.0. Lookups must use a Double, because a boxed Integer 12 is not an equal
                ' Hashtable key. Text that does not start with a number becomes 0.
                HT.Add(Val(CType(Trv_cal.GetNodeForRow(row).Tag, Object)(0)), row.Index)
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Presets three consecutive April-to-March years: current 2010–11, previous 2009–10 and
    ''' earlier 2008–09. It also presets a closure window of 1 to 5 July 2011 and meetings on 1 June
    ''' of the current and previous year.
    ''' </summary>
    Private Sub SetDefaultDates()
        dte_CStart.Value = New Date(2010, 4, 1)
        dte_PStart.Value = New Date(2009, 4, 1)
        dte_OStart.Value = New Date(2008, 4, 1)
        dte_CEnd.Value = New Date(2011, 3, 31)
        dte_PEnd.Value = New Date(2010, 3, 31)
        dte_OEnd.Value = New Date(2009, 3, 31)
        dte_CClosureStart.Value = New Date(2011, 7, 1)
        dte_CClosureEnd.Value = New Date(2011, 7, 5)
        dte_CMeetng.Value = New Date(2011, 6, 1)
        dte_PMeetng.Value = New Date(2010, 6, 1)
        ' Checked is cleared only after every Value has been assigned. Each picker therefore
        ' starts unticked, while its default date stays shown.
        dte_CStart.Checked = False
        dte_PStart.Checked = False
        dte_OStart.Checked = False
        dte_CEnd.Checked = False
        dte_PEnd.Checked = False
        dte_OEnd.Checked = False
        dte_CClosureStart.Checked = False
        dte_CClosureEnd.Checked = False
        dte_CMeetng.Checked = False
        dte_PMeetng.Checked = False
    End Sub

    ''' <summary>
    ''' Disposes the form as it closes, so this instance cannot be shown again afterwards.
    ''' </summary>
    Private Sub frm_GenerateXML_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose(True)
    End Sub

    Private Sub frm_GenerateXML_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The theme is applied and the window maximized before any data is loaded.
        Dim FS As New FormResizer.SetTheem
        FS.ApplyTheme(Me, FormResizer.ThemeType.Aero)
        Me.WindowState = FormWindowState.Maximized
        ' Createtable runs before the dates are reset and before LoadData. SetDefaultDates comes
        ' before LoadData, so the preset dates are in place whatever LoadData returns.
        Call Createtable()
        SetDefaultDates()
        ' The combo is enabled and set to its first item only when LoadData reports success. On
        ' failure it is left as the designer set it.
        If LoadData() Then
            Me.WebCombo1.Enabled = True
            Me.WebCombo1.SelectedIndex = 0
        End If
        ' SetFormat runs whether or not LoadData succeeded.
        SetFormat()
    End Sub

End Class
