Imports WebControlCS

Partial Public Class frm_GenerateXML
    Inherits Form

    ''' <summary>
    ''' Gives all ten date pickers the same day/month/four-digit-year display, so the current,
    ''' previous, older and closure dates all read alike whatever the machine's regional date
    ''' setting is.
    ''' </summary>
    Private Sub SetFormat()
        dte_CStart.Format = DateTimePickerFormat.Custom
        dte_CStart.CustomFormat = "dd/MM/yyyy"
        dte_CEnd.Format = DateTimePickerFormat.Custom
        dte_CEnd.CustomFormat = "dd/MM/yyyy"
        dte_CMeetng.Format = DateTimePickerFormat.Custom
        dte_CMeetng.CustomFormat = "dd/MM/yyyy"

        dte_CClosureStart.Format = DateTimePickerFormat.Custom
        dte_CClosureStart.CustomFormat = "dd/MM/yyyy"
        dte_CClosureEnd.Format = DateTimePickerFormat.Custom
        dte_CClosureEnd.CustomFormat = "dd/MM/yyyy"
        dte_PStart.Format = DateTimePickerFormat.Custom
        dte_PStart.CustomFormat = "dd/MM/yyyy"
        dte_PEnd.Format = DateTimePickerFormat.Custom
        dte_PEnd.CustomFormat = "dd/MM/yyyy"
        dte_PMeetng.Format = DateTimePickerFormat.Custom
        dte_PMeetng.CustomFormat = "dd/MM/yyyy"

        dte_OStart.Format = DateTimePickerFormat.Custom
        dte_OStart.CustomFormat = "dd/MM/yyyy"
        dte_OEnd.Format = DateTimePickerFormat.Custom
        dte_OEnd.CustomFormat = "dd/MM/yyyy"
    End Sub

    ''' <summary>
    ''' Must run before LoadData and FillTree, since they clear rows in dt and dtRec without
    ''' creating them. Prevdt and PrevDtDel are clones, so they get the same columns as dt and DtDel
    ''' but start with no rows. A failure in the first block is shown to the user, but one in the
    ''' dtRec block is silently ignored.
    ''' </summary>
    Private Sub Createtable()
        Try
            dt = New DataTable
            dt.Columns.Add("Id", Type.GetType("System.Double"))
            dt.Columns.Add("LinkId", Type.GetType("System.Double"))
            dt.Columns.Add("Amount", Type.GetType("System.Double"))
            dt.Columns.Add("Relation", Type.GetType("System.String"))
            dt.Columns.Add("LabelName", Type.GetType("System.String"))
            dt.Columns.Add("LabelRelation", Type.GetType("System.String"))
            dt.AcceptChanges()
            Prevdt = dt.Clone
            Prevdt.AcceptChanges()
            DtDel = New DataTable
            DtDel.Columns.Add("Id", Type.GetType("System.Double"))
            DtDel.Columns.Add("Relation", Type.GetType("System.String"))
            DtDel.AcceptChanges()
            PrevDtDel = DtDel.Clone
            PrevDtDel.AcceptChanges()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            dtRec = New DataTable
            dtRec.Columns.Add("Id", Type.GetType("System.Double"))
            dtRec.Columns.Add("Name", Type.GetType("System.String"))
            dtRec.Columns.Add("ActualName", Type.GetType("System.String"))
            dtRec.Columns.Add("CurrYear", Type.GetType("System.Double"))
            dtRec.Columns.Add("PrvYear", Type.GetType("System.Double"))
            dtRec.AcceptChanges()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the database path from ConnSTR, or ConnSTRDemo in demo mode, then reads every table
    ''' into ds and fills the date pickers. On any load error it sets Success to 0, stores the
    ''' message in errorMessage and returns False without touching the pickers.
    ''' </summary>
    Private Function LoadData() As Boolean
        dt.Rows.Clear()
        Trv_cal.Nodes.Clear()
        If IsDemo = False Then
            constr1 = ConnSTR
        Else
            constr1 = ConnSTRDemo
        End If
        ' The prefix must already end with the folder part of the data source, because only the
        ' company code and ".mdb" are appended; with company code ABC the string ends in
        ' "ABC.mdb".
        constr1 = constr1 + Global_Comp + ".mdb"
        Try
            conn = New OleDb.OleDbConnection(constr1)
            cmd = New OleDb.OleDbCommand("select * from MasterTreeCalNew")
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            conn.Open()
            ' One adapter is reused for every table by changing its select text between fills. The
            ' fill order fixes the table positions that later code uses: 0 MasterTreeCalNew, 5
            ' NotesToAccount, 6 CompanyMas.
            da = New OleDb.OleDbDataAdapter(cmd.CommandText, conn)
            ds = New DataSet
            da.Fill(ds, "MasterTreeCalNew")
            da.SelectCommand.CommandText = "Select * from LinkedAmount"
            da.Fill(ds, "LinkedAmount")
            da.SelectCommand.CommandText = "Select * from PreviousLinkedAmount"
            da.Fill(ds, "PreviousLinkedAmount")
            da.SelectCommand.CommandText = "select * from MasterTree"
            da.Fill(ds, "MasterTree")
            da.SelectCommand.CommandText = "select * from CalculationTree"
            da.Fill(ds, "CalculationTree")
            da.SelectCommand.CommandText = "select * from NotesToAccount"
            da.Fill(ds, "NotesToAccount")
            da.SelectCommand.CommandText = "select * from CompanyMas"
            da.Fill(ds, "CompanyMas")
            ' The adapter still holds the CompanyMas query here, so dtAuto receives a second,
            ' separate copy of the company rows.
            dtAuto = New DataTable
            da.Fill(dtAuto)

            LoadTree = True
            conn.Close()
            conn = Nothing
            cmd = Nothing
            da = Nothing
        Catch ex As Exception
            Success = 0
            ' Closes the connection only if Open had already succeeded before the failure.
            If conn IsNot Nothing AndAlso conn.State = ConnectionState.Open Then conn.Close()
            conn = Nothing
            cmd = Nothing
            da = Nothing
            errorMessage = ex.Message.ToString
            Return False
        End Try
        ' Called outside the Try block, so an error while filling dates reaches the caller instead
        ' of making LoadData return False.
        FillDates()
        Return True
    End Function
    ''' <summary>
    ''' Copies saved dates and flags from NotesToAccount (table 5) into the controls. The LinkId
    ''' picks the kind of value and Flag1 holds the year it belongs to. Data holds a number that
    ''' UtilHelper.NumberToDate turns into a date. A picker is checked and set only when a matching
    ''' row exists; otherwise it keeps its existing state.
    ''' </summary>
    Private Sub FillDates()
        ' Requires CompanyMas to hold at least one row; a Flag_C1 of "1" after trimming ticks the
        ' year-of-operation box.
        If NullCheckString(ds.Tables("CompanyMas").Rows(0).Item("Flag_C1")).Trim = "1" Then
            Chk_YrOfOp.Checked = True
        Else
            Chk_YrOfOp.Checked = False
        End If
        Dim foundDt As DataRow
        Dim foundDt1 As DataRow
        Dim foundDt2 As DataRow
        Dim foundDt3 As DataRow
        Dim foundDt4 As DataRow
        Dim foundDt5 As DataRow
        Dim foundDt6 As DataRow

        Dim rowArr As DataRow()
        ' Start dates. A row is routed by comparing Flag1 with the current year, the previous
        ' year, or the year before that. That last value comes from Val, so a previous year of
        ' "2023" gives "2022" and fills dte_OStart.
        rowArr = ds.Tables(5).Select("LinkId = 4211")
        For Each foundDt In rowArr
            If NullCheckString(foundDt.Item("Flag1")).Trim = Gbl_CurrentYear Then
                dte_CStart.Checked = True
                dte_CStart.Value = UtilHelper.NumberToDate(NullCheckString(foundDt.Item("Data")).Trim)
            ElseIf NullCheckString(foundDt.Item("Flag1")).Trim = Gbl_PreviousYear Then
                dte_PStart.Checked = True
                dte_PStart.Value = UtilHelper.NumberToDate(NullCheckString(foundDt.Item("Data")).Trim)
            ElseIf NullCheckString(foundDt.Item("Flag1")).Trim = (Val(Gbl_PreviousYear) - 1).ToString Then
                dte_OStart.Checked = True
                dte_OStart.Value = UtilHelper.NumberToDate(NullCheckString(foundDt.Item("Data")).Trim)
            End If
        Next

        ' End dates, routed to the current, previous and earlier pickers by the same Flag1
        ' comparison as the start dates.
        rowArr = ds.Tables(5).Select("LinkId = 4212")
        For Each foundDt1 In rowArr
            If NullCheckString(foundDt1.Item("Flag1")).Trim = Gbl_CurrentYear Then
                dte_CEnd.Checked = True
                dte_CEnd.Value = UtilHelper.NumberToDate(NullCheckString(foundDt1.Item("Data")).Trim)
            ElseIf NullCheckString(foundDt1.Item("Flag1")).Trim = Gbl_PreviousYear Then
                dte_PEnd.Checked = True
                dte_PEnd.Value = UtilHelper.NumberToDate(NullCheckString(foundDt1.Item("Data")).Trim)
            ElseIf NullCheckString(foundDt1.Item("Flag1")).Trim = (Val(Gbl_PreviousYear) - 1).ToString Then
                dte_OEnd.Checked = True
                dte_OEnd.Value = UtilHelper.NumberToDate(NullCheckString(foundDt1.Item("Data")).Trim)
            End If
        Next

        ' Meeting dates have only current and previous pickers, so a row for any other year is
        ' ignored.
        rowArr = ds.Tables(5).Select("LinkId = 4218")
        For Each foundDt2 In rowArr
            If NullCheckString(foundDt2.Item("Flag1")).Trim = Gbl_CurrentYear Then
                dte_CMeetng.Checked = True
                dte_CMeetng.Value = UtilHelper.NumberToDate(NullCheckString(foundDt2.Item("Data")).Trim)
            ElseIf NullCheckString(foundDt2.Item("Flag1")).Trim = Gbl_PreviousYear Then
                dte_PMeetng.Checked = True
                dte_PMeetng.Value = UtilHelper.NumberToDate(NullCheckString(foundDt2.Item("Data")).Trim)
            End If
        Next

        ' Only the first row with this LinkId is used. A blank Data value leaves both CheckBox1
        ' and the text box unchanged.
        If ds.Tables(5).Select("LinkId = 4222").Length > 0 Then
            foundDt3 = ds.Tables(5).Select("LinkId = 4222")(0)
            If NullCheckString(foundDt3.Item("Data")).Trim <> "" Then
                CheckBox1.Checked = True
                txt_Srn1.Text = NullCheckString(foundDt3.Item("Data")).Trim
            End If
        End If

        ' A non-blank period value also ticks CheckBox1, so either this row or the 4222 row can
        ' turn it on.
        If ds.Tables(5).Select("LinkId = 4210").Length > 0 Then
            foundDt4 = ds.Tables(5).Select("LinkId = 4210")(0)
            If NullCheckString(foundDt4.Item("Data")).Trim <> "" Then
                CheckBox1.Checked = True
                txt_period.Text = NullCheckString(foundDt4.Item("Data")).Trim
            End If
        End If

        ' Closure dates come from single rows with no year flag, and each one is applied only when
        ' its Data is non-blank.
        If ds.Tables(5).Select("LinkId = 4223").Length > 0 Then
            foundDt5 = ds.Tables(5).Select("LinkId = 4223")(0)
            If NullCheckString(foundDt5.Item("Data")).Trim <> "" Then
                dte_CClosureStart.Checked = True
                dte_CClosureStart.Value = UtilHelper.NumberToDate(NullCheckString(foundDt5.Item("Data")).Trim)
            End If
        End If

        If ds.Tables(5).Select("LinkId = 4224").Length > 0 Then
            foundDt6 = ds.Tables(5).Select("LinkId = 4224")(0)
            If NullCheckString(foundDt6.Item("Data")).Trim <> "" Then
                dte_CClosureEnd.Checked = True
                dte_CClosureEnd.Value = UtilHelper.NumberToDate(NullCheckString(foundDt6.Item("Data")).Trim)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads company details and the rounding level from the first CompanyMas row, then rebuilds
    ''' the tree grid from MasterTreeCalNew roots. Errors in either stage are swallowed, so whatever
    ''' was set before the failure stays as it is.
    ''' </summary>
    Private Sub FillTree()

        dtRec.Rows.Clear()
        arrrlst = New ArrayList
        arrrlst.Add(4178)
        arrrlst.Add(4148)
        arrrlst.Add(4030)
        arrrlst.Add(3777)
        arrrlst.Add(4096)
        arrrlst.Add(3870)
        arrrlst.Add(3888)

        Try
            Dim dtr As DataRow
            dtr = ds.Tables(6).Rows(0)
            ' Maps the stored rounding level to the module's decimal and precision values, for
            ' example level 3 gives 5 and -3. Levels 0 and 1 both give 0 and 0. Any value outside
            ' 0 to 6 leaves the previous values in place.
            If Val(NullCheckString(dtr.Item("LevelOfRounding")).Trim) = 0 Or Val(NullCheckString(dtr.Item("LevelOfRounding")).Trim) = 1 Then
                mdl_Decimal = 0
                mdl_Precision = 0
            ElseIf Val(NullCheckString(dtr.Item("LevelOfRounding")).Trim) = 2 Then
                mdl_Decimal = 3
                mdl_Precision = -1
            ElseIf Val(NullCheckString(dtr.Item("LevelOfRounding")).Trim) = 3 Then
                mdl_Decimal = 5
                mdl_Precision = -3
            ElseIf Val(NullCheckString(dtr.Item("LevelOfRounding")).Trim) = 4 Then
                mdl_Decimal = 6
                mdl_Precision = -4
            ElseIf Val(NullCheckString(dtr.Item("LevelOfRounding")).Trim) = 5 Then
                mdl_Decimal = 7
                mdl_Precision = -5
            ElseIf Val(NullCheckString(dtr.Item("LevelOfRounding")).Trim) = 6 Then
                mdl_Decimal = 9
                mdl_Precision = -7
            End If
            NameOfCompany = NullCheckString(dtr.Item("CompanyName")).Trim
            CorporateIdentityNumber = NullCheckString(dtr.Item("CIN")).Trim
            PermanentAccountNumberOfEntity = NullCheckString(dtr.Item("CompanyPAN")).Trim
            ' Joins the address parts that are not empty, skipping blanks. AddLine1 "A", City "B",
            ' Country "C" and PIN "1" give "A , B , C - 1". Country has no trailing separator, so
            ' when it is blank but State is present, the text ends with " , ".
            AddressOfRegisteredOfficeOfCompany = IIf(NullCheckString(dtr.Item("AddLine1")).Trim <> "", NullCheckString(dtr.Item("AddLine1")).Trim & " , ", "") & IIf(NullCheckString(dtr.Item("AddLine2")).Trim <> "", NullCheckString(dtr.Item("AddLine2")).Trim & " , ", "") & IIf(NullCheckString(dtr.Item("City")).Trim <> "", NullCheckString(dtr.Item("City")).Trim & " , ", "") & IIf(NullCheckString(dtr.Item("District")).Trim <> "", NullCheckString(dtr.Item("District")).Trim & " , ", "") & IIf(NullCheckString(dtr.Item("State")).Trim <> "", NullCheckString(dtr.Item("State")).Trim & " , ", "") & IIf(NullCheckString(dtr.Item("Country")).Trim <> "", NullCheckString(dtr.Item("Country")).Trim, "") & IIf(NullCheckString(dtr.Item("PIN")).Trim <> "", " - " & NullCheckString(dtr.Item("PIN")).Trim, "")

            ' Any combo text other than exactly "Balance Sheet", including "Income Statement", is
            ' recorded as a profit and loss report.
            ContentOfReport = IIf(WebCombo1.Text = "Balance Sheet", "Balance Sheet", "Profit and Loss Statement")
            ' Anything other than exactly "Standalone", including a blank value, is treated as
            ' consolidated.
            NatureOfReportStandaloneConsolidated = IIf(NullCheckString(dtr.Item("NatureOfReport")).Trim = "Standalone", "Standalone", "Consolidated")
            DescriptionOfPresentationCurrency = "INR"
            ' Val yields 0 for blank or non-numeric text, so the stored level can be 0 even when
            ' the field is missing.
            LevelOfRoundingUsedInFinancialStatements = Val(NullCheckString(dtr.Item("LevelOfRounding")).Trim)
            TypeOfIncomeStatement = NullCheckString(dtr.Item("TypeOfIncomeStatement")).Trim
            TypeOfCashFlowStatement = NullCheckString(dtr.Item("TypeOfCashFlow")).Trim
        Catch ex As Exception

        End Try

        Try
            Trv_cal.Nodes.Clear()
            ' CheckDt is replaced with an empty table on every rebuild, so nothing from an earlier
            ' tree carries over.
            CheckDt = New Hashtable
            Dim dtr As DataRow
            Dim rowArr As DataRow()
            ' Root items are the rows whose PatentID is 0; PopulateTree adds each root's children.
            rowArr = ds.Tables(0).Select("PatentID = 0")

            For Each dtr In rowArr
                Trv_cal.Nodes.Add("")

                Dim tnode As Windows.Forms.TreeNode
                Dim Parent As AdvancedDataGridView.TreeGridNode

                Parent = Trv_cal.Nodes(Trv_cal.Nodes.Count - 1)
                ' The TreeNode is never added to any tree; it only holds the display text and the
                ' Id name for this step.
                tnode = New Windows.Forms.TreeNode
                tnode.Text = GetActualName1(dtr.Item("ActualName").ToString)
                tnode.ToolTipText = tnode.Text
                ' Node Tag layout that other code reads by position: index 0 is the Id as text,
                ' index 1 is the trimmed Mandatory flag.
                Parent.Tag = New ArrayList
                Parent.Tag.Add(dtr.Item("Id").ToString)
                Parent.Tag.Add(NullCheckString(dtr.Item("Mandatory")).Trim)
                tnode.Name = dtr.Item("Id").ToString
                Try
                    Parent.Cells(0).Value = tnode.Text
                Catch ex As Exception

                End Try
                Parent.ImageIndex = 0
                ' The filter code passed to PopulateTree depends on the report type. Combo text
                ' that matches neither "Balance Sheet" nor "Income Statement" leaves the root
                ' without children.
                If WebCombo1.Text = "Balance Sheet" Then
                    PopulateTree(dtr, Parent, ds.Tables(0), "BCN")
                ElseIf WebCombo1.Text = "Income Statement" Then
                    PopulateTree(dtr, Parent, ds.Tables(0), "I")
                End If
            Next

            ' If no root rows exist, Nodes(0) throws here, and the empty Catch leaves the grid
            ' blank.
            Trv_cal.Nodes(0).Expand()


        Catch ex As Exception

        End Try


    End Sub
    Private Function GetActualName1(ByVal nme As String) As String
        If nme.Contains("http://") Then
            Return nme.Substring(nme.LastIndexOf("/") + 1)
        Else
            Return nme
        End If
    End Function

End Class
