' Creates a new company: it reserves the next company number in the shared WCORG.mdb organisation
' table, copies the template database into a per-company file, and fills that file with the form's
' details, login and report-type settings. Two ConClass connections are used, one to WCORG.mdb and
' one to the new CompN.mdb, and each has its own transaction. Both are committed only when the
' organisation, company and user inserts all report success. On a failed insert or an exception,
' both are rolled back. Whenever the run ends without success after the copy, both connections are
' closed and the copied file is deleted. The outcome is left in the form's result field, which
' btn_Save_Click reads after calling this function.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.IO
Partial Public Class Frm_CompanyMas
    Inherits System.Windows.Forms.Form

#Region "Standard Accounts Update"
    ''' <summary>
    ''' The returned value is the result field itself, so it is True only when the success branch
    ''' has requested both commits.
    ''' </summary>
    Private Function SaveCompanyData() As Boolean
        Dim CompanyID As Double
        Dim DisPlayCompany As String = ""
        Dim ConStr As String = ""
        Dim cmd4 As New OleDbCommand
        Dim cmd5 As New OleDbCommand
        Dim cmd6 As New OleDbCommand
        Dim cmd7 As New OleDbCommand
        Dim cmd8 As New OleDbCommand
        Dim cmd1 As New OleDbCommand
        Dim cmd2 As New OleDbCommand
        Dim cmd3 As New OleDbCommand
        Dim cmd9 As New OleDbCommand
        Dim cmd10 As New OleDbCommand
        Try
            ' result is reset first so that every path that never reaches the success branch ends
            ' with False.
            result = False
            Dim HoldingCompany, RelatedParty, SubsidiaryCompany As Integer
            Dim ListedCompany As Integer
            Dim cmd77 As New OleDbCommand
            ConStr = ConnSTR & "WCORG.mdb"
            Dim Conn As New OleDbConnection(ConStr)
            Dim cmd As New OleDbCommand("Select Count(*) from Organisation", Conn)
            cmd.CommandType = CommandType.Text
            Conn.Open()
            ' The new number is the current row count plus one; for example, 4 organisation rows
            ' give CompanyID 5 and the file Comp5.mdb. This plain connection is closed before the
            ' transactional ones are opened.
            CompanyID = CDbl(cmd.ExecuteScalar())
            CompanyID = CompanyID + 1
            Conn.Close()
            Conn = Nothing
            cmd = Nothing
            DBName = "WCORG.mdb"
            ' DBName is a shared field that points at WCORG.mdb here and is reassigned to the
            ' company file further down, so each ConClass is built right after its own
            ' CreateAccessConnection call, while the name still matches.
            ConClass.CreateAccessConnection(DbFullPathName, "admin", "DB_PASSWORD", DBName)
            Dim oConClsObj1 As New ConClass(DBName)

            oConClsObj1.Open()
            ' A failed WCORG.mdb connection leaves before the template is copied, so no company
            ' file is created on this path.
            If oConClsObj1.IsConnectionExist = False Then

                Exit Function
            End If
            If oConClsObj1.Open = False Then Exit Function
            If oConClsObj1.BeginTransaction = False Then Exit Function
            ' The organisation row is only prepared here and is executed last, inside the success
            ' check, in the same condition as the company inserts. Its flags and Del_Flag all
            ' start at 0.
            cmd77.CommandText = "INSERT INTO Organisation(CompanyID,CompanyName,Flag_N1,Flag_N2,Flag_C1,Flag_C2,Del_Flag) VALUES(@CompanyID,@CompanyName,0,0,0,0,0)"
            cmd77.CommandTimeout = 120
            cmd77.CommandType = CommandType.Text
            oConClsObj1.AddParameter(cmd77, "CompanyID", CompanyID, OleDbType.Integer, ParameterDirection.Input)
            oConClsObj1.AddParameter(cmd77, "CompanyName", txt_displayname.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)

            ' The copy runs before the inner Try. A failed copy, for example because Comp5.mdb
            ' already exists and overwrite is False, therefore goes straight to the outer Catch,
            ' and the Finally below does not delete that existing file.
            System.IO.File.Copy(Application.StartupPath + "\Database\Template.mdb", Application.StartupPath + "\Database\Comp" & CompanyID & ".mdb", False)
            DBName = "Comp" & CompanyID & ".mdb"
            ConClass.CreateAccessConnection(DbFullPathName, "admin", "DB_PASSWORD", DBName)
            Dim oConClsObj As New ConClass(DBName)

            Try
                ' Each Yes radio button gives the code 1, and anything else gives 0.
                If rbn_holdingyes.Checked = True Then : HoldingCompany = 1 : Else : HoldingCompany = 0 : End If
                If rbtn_SCyes.Checked = True Then : SubsidiaryCompany = 1 : Else : SubsidiaryCompany = 0 : End If
                If rbn_holdingyes.Checked = True Then : HoldingCompany = 1 : Else : HoldingCompany = 0 : End If
                ' The listed-company code has three states: "Yes" is 1, "No" is 2, and any other
                ' text, including an empty box, is 0. LoadcomData shows only a stored 1 as Yes.
                If cmb_listedcom.Text = "Yes" Then : ListedCompany = 1 : ElseIf cmb_listedcom.Text = "No" Then : ListedCompany = 2 : Else : ListedCompany = 0 : End If
                Dim SubsidiaryAvail As Integer
                If che_SubsidiaryAvail.Checked = True Then : SubsidiaryAvail = 1 : Else : SubsidiaryAvail = 0 : End If

                Dim intCmptype As Integer
                ' "Private Limited" is 1 and the "--select--" placeholder is 0. Every other text,
                ' such as "Public", is 2, which LoadcomData shows at index 2.
                If cmb_comptype.Text = "Private Limited" Then : intCmptype = 1 : ElseIf cmb_comptype.Text = "--select--" Then : intCmptype = 0 : Else : intCmptype = 2 : End If

                ' If the company connection is missing or refuses a transaction, Exit Function
                ' skips the rest. The Finally block still closes both connections and, because
                ' result is False, deletes the copied file.
                oConClsObj.Open()
                If oConClsObj.IsConnectionExist = False Then

                    Exit Function
                End If
                If oConClsObj.Open = False Then Exit Function
                If oConClsObj.BeginTransaction = False Then Exit Function
                Dim cmd44 As New OleDbCommand

                Dim cmd45 As New OleDbCommand
                Dim cmd46 As New OleDbCommand
                Dim cmd47 As New OleDbCommand
                Dim cmd48 As New OleDbCommand
                Dim cmd49 As New OleDbCommand
                ' Existing NotesToAccount rows for the two fixed LinkIds are deleted before the
                ' new ones are inserted, so after this method each of these ids holds only the row
                ' written here.
                cmd49.CommandText = "delete from NotesToAccount where LinkID=@Linkid"
                cmd49.CommandTimeout = 120
                cmd49.CommandType = CommandType.Text
                oConClsObj.AddParameter(cmd49, "LinkId", 3679, OleDbType.Integer, ParameterDirection.Input)
                oConClsObj.ExecuteNonQuery(cmd49)
                cmd46.CommandText = "delete from NotesToAccount where LinkID=@Linkid"
                cmd46.CommandTimeout = 120
                cmd46.CommandType = CommandType.Text
                oConClsObj.AddParameter(cmd46, "LinkId", 3829, OleDbType.Integer, ParameterDirection.Input)
                oConClsObj.ExecuteNonQuery(cmd46)
                Dim bltxt As String = ""
                Dim bltxt1 As String = ""

                ' The subsidiary and holding answers are stored in NotesToAccount as the text
                ' "true" or "false", not as the 1/0 codes used in CompanyMas.
                If SubsidiaryCompany = 1 Then
                    bltxt = "true"
                Else
                    bltxt = "false"
                End If
                If HoldingCompany = 1 Then
                    bltxt1 = "true"

                Else
                    bltxt1 = "false"
                End If

                Dim cmd53 As New OleDbCommand
                cmd53.CommandText = "insert into NotesToAccount(LinkId,Data)values(@LinkId,@Data)"
                cmd53.CommandTimeout = 120
                cmd53.CommandType = CommandType.Text
                oConClsObj.AddParameter(cmd53, "LinkId", 3679, OleDbType.Integer, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd53, "Data", bltxt, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.ExecuteNonQuery(cmd53)
                Dim cmd54 As New OleDbCommand
                cmd54.CommandText = "insert into NotesToAccount(LinkId,Data)values(@LinkId,@Data)"
                cmd54.CommandTimeout = 120
                cmd54.CommandType = CommandType.Text
                oConClsObj.AddParameter(cmd54, "LinkId", 3829, OleDbType.Integer, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd54, "Data", bltxt1, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.ExecuteNonQuery(cmd54)


                ' Id reuses CompanyID, so the company row in the new file carries the same number
                ' as its organisation row in WCORG.mdb.
                cmd44.CommandText = "insert into CompanyMas (Id,CompanyName,CIN,AddLine1,AddLine2,city,District,state,country,PIN,Comptype,PsNominalValue,SubsidiaryAvail,StateCode,CountryCode,CompanyListed, HoldingCompany, RelatedParty, SubsidiaryCompany,NatureOfReport,TypeOfIncomeStatement,TypeOfBalanceSheet,TypeOfCashFlow,CompanyPAN,Flag_C1) values (@Id,@CompanyName,@CIN,@AddLine1,@AddLine2,@city,@District,@state,@country,@PIN,@Comptype,@PsNominalValue,@SubsidiaryAvail,@StateCode,@CountryCode,@CompanyListed,@HoldingCompany,@RelatedParty,@SubsidiaryCompany,@NatureOfReport,@TypeOfIncomeStatement,@TypeOfBalanceSheet,@TypeOfCashFlow,@CompanyPAN,@Flag_C1)"
                cmd44.CommandTimeout = 120
                cmd44.CommandType = CommandType.Text
                ' OleDb matches parameters by position rather than by name, so these AddParameter
                ' calls must stay in the same order as the VALUES list.
                oConClsObj.AddParameter(cmd44, "Id", CompanyID, OleDbType.Integer, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "CompanyName", txt_Name.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "CIN", txt_CIN.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "AddLine1", txt_AddLine1.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "AddLine2", txt_AddLine2.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "City", txt_City.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "District", txt_District.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "State", cmb_state.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "Country", cmb_country.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "PIN", txt_PinCode.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "comptype", intCmptype, OleDbType.Integer, ParameterDirection.Input)
                ' Val reads the leading number of the text and gives 0 for an empty box; for
                ' example, "25abc" gives 25.
                oConClsObj.AddParameter(cmd44, "PsNominalValue", Val(txt_PrefNominal.Text.Trim), OleDbType.Integer, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "SubsidiaryAvail", Val(SubsidiaryAvail), OleDbType.Integer, ParameterDirection.Input)
                ' Only the exact text "INDIA" takes the state code from the selected state's
                ' ItemData, where the placeholder at index 0 carries 0. Any other country sends
                ' the fixed code 111.
                If cmb_country.Text = "INDIA" Then
                    oConClsObj.AddParameter(cmd44, "StateCode", Val(cmb_state.ItemData(cmb_state.SelectedIndex)), OleDbType.Integer, ParameterDirection.Input)
                Else
                    oConClsObj.AddParameter(cmd44, "StateCode", 111, OleDbType.Integer, ParameterDirection.Input)
                End If
                oConClsObj.AddParameter(cmd44, "CountryCode", Val(cmb_country.ItemData(cmb_country.SelectedIndex)), OleDbType.Integer, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, " CompanyListed", Val(ListedCompany), OleDbType.Integer, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, " HoldingCompany", HoldingCompany, OleDbType.Integer, ParameterDirection.Input)


                ' RelatedParty is never assigned in this method, so its Integer default of 0 is
                ' stored.
                oConClsObj.AddParameter(cmd44, " RelatedParty", RelatedParty, OleDbType.Integer, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, " SubsidiaryCompany", SubsidiaryCompany, OleDbType.Integer, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "NatureOfReport", cmb_NatureOfReport.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "TypeOfIncomeStatement", cmb_TypeOfIncomeStatement.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "TypeOfBalanceSheet", cmb_TypeOfBalanceSheet.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "TypeOfCashFlow", cmb_TypeOfCashFlow.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd44, "CompanyPAN", txt_CompanyPAN.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                ' The year-of-operation box is stored as the text "1" or "0". LoadcomData ticks
                ' the box again only for a trimmed "1".
                oConClsObj.AddParameter(cmd44, "Flag_C1", IIf(Chk_YrOfOp.Checked = True, "1", "0"), OleDbType.VarChar, ParameterDirection.Input)

                ' The login goes into the company file's Users table, which LoadcomData later
                ' reads alongside CompanyMas. The password is trimmed here, while validation
                ' compares it untrimmed, so "abc " typed in both boxes passes the match check and
                ' is stored as "abc".
                cmd45.CommandText = "INSERT INTO Users(UserName,UserPassword, DisplayUserName,Flag_N1,Flag_N2,Flag_C1,Flag_C2)values(@UserName,@UserPassword, @DisplayUserName,0,0,0,0)"
                oConClsObj.AddParameter(cmd45, "UserName", txt_Login.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd45, "UserPassword", txt_Password.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                oConClsObj.AddParameter(cmd45, "DisplayUserName", txt_Name.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)

                ' The cash-flow choice marks one statement in each of the three tree tables. With
                ' exactly "Indirect Method", the indirect entry gets Extra3 "C" and the direct
                ' entry gets "SubItem"; any other text, including an empty box, gives the reverse.
                ' These six commands are only built here and run inside the success check.
                If cmb_TypeOfCashFlow.Text = "Indirect Method" Then


                    cmd6.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd6, "Extra3", "C", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd6, "Name", "StatementOfCashFlowsIndirectMethod", OleDbType.VarChar, ParameterDirection.Input)
                    cmd7.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd7, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd7, "Name", "StatementOfCashFlowsDirectMethod", OleDbType.VarChar, ParameterDirection.Input)
                    cmd1.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd1, "Extra3", "C", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd1, "Name", "StatementOfCashFlowsIndirectMethod", OleDbType.VarChar, ParameterDirection.Input)
                    cmd2.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd2, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd2, "Name", "StatementOfCashFlowsDirectMethod", OleDbType.VarChar, ParameterDirection.Input)
                    cmd3.CommandText = "update MasterTreeTemplate set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd3, "Extra3", "C", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd3, "Name", "StatementOfCashFlowsIndirectMethod", OleDbType.VarChar, ParameterDirection.Input)
                    cmd4.CommandText = "update MasterTreeTemplate set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd4, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd4, "Name", "StatementOfCashFlowsDirectMethod", OleDbType.VarChar, ParameterDirection.Input)
                Else
                    cmd6.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd6, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd6, "Name", "StatementOfCashFlowsIndirectMethod", OleDbType.VarChar, ParameterDirection.Input)
                    cmd7.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd7, "Extra3", "C", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd7, "Name", "StatementOfCashFlowsDirectMethod", OleDbType.VarChar, ParameterDirection.Input)
                    cmd1.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd1, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd1, "Name", "StatementOfCashFlowsIndirectMethod", OleDbType.VarChar, ParameterDirection.Input)
                    cmd2.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd2, "Extra3", "C", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd2, "Name", "StatementOfCashFlowsDirectMethod", OleDbType.VarChar, ParameterDirection.Input)
                    cmd3.CommandText = "update MasterTreetemplate set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd3, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd3, "Name", "StatementOfCashFlowsIndirectMethod", OleDbType.VarChar, ParameterDirection.Input)
                    cmd4.CommandText = "update MasterTreetemplate set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd4, "Extra3", "C", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd4, "Name", "StatementOfCashFlowsDirectMethod", OleDbType.VarChar, ParameterDirection.Input)
                End If

                ' The income-statement choice works the same way with "I": "Main" marks the main
                ' statement and "Alternative" marks the alternative one. Any other text leaves
                ' these six commands without command text.
                If cmb_TypeOfIncomeStatement.Text = "Main" Then
                    cmd8.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd8, "Extra3", "I", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd8, "Name", "IncomeStatementMain", OleDbType.VarChar, ParameterDirection.Input)
                    cmd5.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd5, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd5, "Name", "IncomeStatementAlternative", OleDbType.VarChar, ParameterDirection.Input)
                    cmd9.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd9, "Extra3", "I", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd9, "Name", "IncomeStatementMain", OleDbType.VarChar, ParameterDirection.Input)
                    cmd10.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd10, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd10, "Name", "IncomeStatementAlternative", OleDbType.VarChar, ParameterDirection.Input)

                    cmd48.CommandText = "update MasterTreeTemplate set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd48, "Extra3", "I", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd48, "Name", "IncomeStatementMain", OleDbType.VarChar, ParameterDirection.Input)
                    cmd47.CommandText = "update MasterTreeTemplate set Extra3=@Extra3 where name=@name"
                    oConClsObj.AddParameter(cmd47, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    oConClsObj.AddParameter(cmd47, "Name", "IncomeStatementAlternative", OleDbType.VarChar, ParameterDirection.Input)
                Else
                    If cmb_TypeOfIncomeStatement.Text = "Alternative" Then
                        cmd8.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                        oConClsObj.AddParameter(cmd8, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                        oConClsObj.AddParameter(cmd8, "Name", "IncomeStatementMain", OleDbType.VarChar, ParameterDirection.Input)
                        cmd5.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                        oConClsObj.AddParameter(cmd5, "Extra3", "I", OleDbType.VarChar, ParameterDirection.Input)
                        oConClsObj.AddParameter(cmd5, "Name", "IncomeStatementAlternative", OleDbType.VarChar, ParameterDirection.Input)
                        cmd9.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                        oConClsObj.AddParameter(cmd9, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                        oConClsObj.AddParameter(cmd9, "Name", "IncomeStatementMain", OleDbType.VarChar, ParameterDirection.Input)
                        cmd10.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                        oConClsObj.AddParameter(cmd10, "Extra3", "I", OleDbType.VarChar, ParameterDirection.Input)
                        oConClsObj.AddParameter(cmd10, "Name", "IncomeStatementAlternative", OleDbType.VarChar, ParameterDirection.Input)

                        cmd48.CommandText = "update MasterTreetemplate set Extra3=@Extra3 where name=@name"
                        oConClsObj.AddParameter(cmd48, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                        oConClsObj.AddParameter(cmd48, "Name", "IncomeStatementMain", OleDbType.VarChar, ParameterDirection.Input)
                        cmd47.CommandText = "update MasterTreetemplate set Extra3=@Extra3 where name=@name"
                        oConClsObj.AddParameter(cmd47, "Extra3", "I", OleDbType.VarChar, ParameterDirection.Input)
                        oConClsObj.AddParameter(cmd47, "Name", "IncomeStatementAlternative", OleDbType.VarChar, ParameterDirection.Input)
                    End If
                End If

                ' The six income-statement updates run before the checks, and their row counts are
                ' not tested.
                oConClsObj.ExecuteNonQuery(cmd8)
                oConClsObj.ExecuteNonQuery(cmd5)
                oConClsObj.ExecuteNonQuery(cmd9)
                oConClsObj.ExecuteNonQuery(cmd10)
                oConClsObj.ExecuteNonQuery(cmd48)
                oConClsObj.ExecuteNonQuery(cmd47)
                ' VB's And does not short-circuit, so all six cash-flow updates run, and each must
                ' affect at least one row before the inserts are tried. If any affects none,
                ' neither Commit nor RollBack is called here, and result stays False for the
                ' Finally block.
                If oConClsObj.ExecuteNonQuery(cmd6) > 0 And oConClsObj.ExecuteNonQuery(cmd7) > 0 And oConClsObj.ExecuteNonQuery(cmd1) > 0 And oConClsObj.ExecuteNonQuery(cmd2) > 0 And oConClsObj.ExecuteNonQuery(cmd3) > 0 And oConClsObj.ExecuteNonQuery(cmd4) > 0 Then
                    ' The same And means the CompanyMas, Users and organisation inserts all run
                    ' once this line is reached. The organisation insert's return value is used
                    ' directly as a condition, so any non-zero value counts as success.
                    If oConClsObj.ExecuteNonQuery(cmd44) > 0 And oConClsObj.ExecuteNonQuery(cmd45) > 0 And oConClsObj1.ExecuteNonQuery(cmd77) Then result = True
                    ' The WCORG.mdb transaction is committed before the company file's. On
                    ' failure, the company file is rolled back first.
                    If result = True Then
                        oConClsObj1.Commit()
                        oConClsObj.Commit()
                    Else
                        oConClsObj.RollBack()
                        oConClsObj1.RollBack()

                    End If
                Else

                End If
            Catch ex As Exception
                ' An exception rolls back both transactions and is rethrown, so the Finally below
                ' runs before the outer Catch shows the full exception text.
                oConClsObj.RollBack()
                oConClsObj1.RollBack()
                Throw
            Finally
                oConClsObj1.Close()
                oConClsObj.Close()
                ' The copied file is deleted whenever result is False, which covers failed checks,
                ' early exits after the copy and rethrown exceptions. The deletion happens after
                ' both connections are closed.
                If result = False Then System.IO.File.Delete(Application.StartupPath + "\Database\Comp" & CompanyID & ".mdb")
            End Try
        Catch ex As Exception
            ' Every error, including a failed template copy, ends here as a message box, and the
            ' function then returns False instead of throwing.
            MsgBox(ex.ToString())
        End Try
        Return result
    End Function

#End Region

End Class
