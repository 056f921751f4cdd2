' Saves the company master screen to two Access databases, WCORG.mdb and the current company's
' Comp<id>.mdb, and fills some of the screen's lists. UpdateCompanyData opens a transaction on
' each database and stages several updates. It commits both only when every guarded update reports
' changed rows, and rolls both back on a failed check or an exception. TypeOfCashFlow and
' BindCountry fill the combo boxes whose text and ItemData UpdateCompanyData reads later. GetComps
' loads every organisation name into the form-level DS_Comp. The class-level DBName field is
' shared: UpdateCompanyData leaves it pointing at the company file, and BindCountry opens whatever
' file DBName names when it runs.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop 
Imports System.Data.OleDb

Partial Public Class Frm_CompanyMas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after both databases commit. Every early Exit Function, failed row-count
    ''' check or caught exception leaves the return value at its default of False. The inner Finally
    ''' still runs on those early exits, so both ConClass objects are always closed.
    ''' </summary>
    Private Function UpdateCompanyData() As Boolean
        Dim comptype As Integer
        Dim HoldingType As Integer
        Dim SubsidiaryHold As Integer
        Dim RelaPaty As Integer
        Dim cmpno As Integer
        Dim Subsidiary As Integer
        Dim data As String = ""
        Dim NotesLink As String = ""

        ' These six commands set Extra3 on the cash-flow rows of three tables. Only they take part
        ' in the row-count check before the main updates, so all six must touch at least one row
        ' for anything to be committed.
        Dim cmdInactiveruleActiveProperty As New OleDbCommand
        Dim cmdInactiveruleActivityStatus As New OleDbCommand
        Dim cmdInactiveivaruleActiveProperty As New OleDbCommand
        Dim cmdInactiveivaruleActivityStatus As New OleDbCommand
        Dim cmdInactiveruleActivePropertyTemplate As New OleDbCommand
        Dim cmdInactiveruleActivityStatusTemplate As New OleDbCommand
        Dim cmdInactivesuruleActiveRight As New OleDbCommand

        ' These four commands, with cmdsuruleActiveRight and cmdInactivesuruleActiveRight, set
        ' Extra3 on the income-statement rows. They run without any row-count check.
        Dim cmdruleActiveProperty As New OleDbCommand
        Dim cmdruleActivityStatus As New OleDbCommand
        Dim cmdivaruleActiveProperty As New OleDbCommand
        Dim cmdivaruleActivityStatus As New OleDbCommand
        Dim cmdsuruleActiveRight As New OleDbCommand 
        Try
            ' result is a class field, so it is reset here and cannot carry True over from an
            ' earlier save.
            result = False
            Dim cmd As New OleDbCommand
            ' DBName is switched twice in this method, first to the organisation file and then to
            ' the company file. The field is left holding the company file name when the method
            ' ends.
            DBName = "WCORG.mdb"
            ConClass.CreateAccessConnection(DbFullPathName, "admin", "<access-db-password>", DBName)
            Dim OrgCon As New ConClass(DBName)
            OrgCon.Open()

            ' Each check comes before BeginTransaction, so a failed open exits with no transaction
            ' to undo.
            If OrgCon.IsConnectionExist = False Then
                Exit Function
            End If
            If OrgCon.Open = False Then
                Exit Function
            End If

            If OrgCon.BeginTransaction = False Then
                Exit Function
            End If

            ' Renames the company in the organisation list using the display name, while
            ' CompanyMas below takes txt_Name. This command is only built here and runs last,
            ' inside the final success check.
            cmd.CommandText = "update  Organisation set CompanyName=@CompanyName where CompanyID=@CompanyID"
            cmd.CommandTimeout = 120
            cmd.CommandType = CommandType.Text
            OrgCon.AddParameter(cmd, "CompanyName", txt_displayname.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
            OrgCon.AddParameter(cmd, "CompanyID", Global_CompId, OleDbType.Integer, ParameterDirection.Input)
            ' The per-company file name is built from the global id, for example Global_CompId = 7
            ' gives "Comp7.mdb".
            DBName = "Comp" & Global_CompId & ".mdb"
            ConClass.CreateAccessConnection(DbFullPathName, "admin", "<access-db-password>", DBName)
            Dim Con As New ConClass(DBName)
            Try



                ' Radio buttons and check boxes are turned into 0/1 integers, because the table
                ' columns and the notes-link data below expect numbers rather than Booleans.
                If rbn_holdingyes.Checked = True Then
                    HoldingType = 1
                Else
                    HoldingType = 0

                End If

                If rbtn_SCyes.Checked = True Then
                    SubsidiaryHold = 1
                Else
                    SubsidiaryHold = 0
                End If

                If rbtn_RPyes.Checked = True Then
                    RelaPaty = 1
                Else
                    RelaPaty = 0
                End If

                ' The comparison is exact text, so only the item "Yes" marks the company as
                ' listed; any other text, including an empty box, stores 0.
                If cmb_listedcom.Text = "Yes" Then
                    cmpno = 1
                Else
                    cmpno = 0
                End If

                If che_SubsidiaryAvail.Checked = True Then
                    Subsidiary = 1
                Else
                    Subsidiary = 0
                End If


                ' Only "Private Limited" maps to 1; every other choice, or an empty box, is stored
                ' as 2.
                If cmb_comptype.Text = "Private Limited" Then
                    comptype = 1
                Else
                    comptype = 2
                End If
                Dim cmd_delNotesAccountLink As New OleDbCommand
                Dim cmd_delNotesAccountLinkRel As New OleDbCommand
                Dim cmd_NotesAccountLink As New OleDbCommand
                Dim cmd_NotesAccountLinkRel As New OleDbCommand

                ' The company database gets its own transaction, separate from OrgCon's, so the
                ' two files are committed or rolled back by separate calls below.
                Con.Open()

                If Con.IsConnectionExist = False Then
                    Exit Function
                End If
                If Con.Open = False Then
                    Exit Function
                End If
                ' Returning here leaves OrgCon's transaction open, but the Finally below still
                ' closes both connections.
                If Con.BeginTransaction = False Then
                    Exit Function
                End If
                Dim cmd1 As New OleDbCommand
                Dim cmdUsers As New OleDbCommand
                ' The statement carries no WHERE clause, so these columns are set on every
                ' CompanyMas row in this company's file.
                cmd1.CommandText = " update CompanyMas set CompanyName=@CompanyName,CIN=@CIN,AddLine1=@AddLine1," & _
                                   "AddLine2=@AddLine2,city=@city,District=@District,state=@state," & _
                                   "country=@country,PIN=@PIN,Comptype=@Comptype," & _
                                   "PsNominalValue=@PsNominalValue,SubsidiaryAvail=@SubsidiaryAvail," & _
                                   "StateCode=@StateCode,CountryCode=@CountryCode,CompanyListed=@CompanyListed," & _
                                   " HoldingCompany=@HoldingCompany, RelatedParty=@RelatedParty, SubsidiaryCompany=@SubsidiaryCompany, " & _
                                   "NatureOfReport=@NatureOfReport,TypeOfIncomeStatement=@TypeOfIncomeStatement,TypeOfBalanceSheet=@TypeOfBalanceSheet," & _
                                   "TypeOfCashFlow=@TypeOfCashFlow,CompanyPAN=@CompanyPAN,Flag_C1=@Flag_C1 "

                cmd1.CommandTimeout = 120
                cmd1.CommandType = CommandType.Text
                ' OLE DB providers for Access bind parameters by position, not by name. The order
                ' of these AddParameter calls must therefore match the order of the placeholders
                ' in cmd1, and a new column must be inserted at the matching place in both.
                Con.AddParameter(cmd1, "CompanyName", txt_Name.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "CIN", txt_CIN.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "AddLine1", txt_AddLine1.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "AddLine2", txt_AddLine2.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "City", txt_City.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "District", txt_District.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "State", cmb_state.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "Country", cmb_country.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "PIN", txt_PinCode.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "comptype", comptype, OleDbType.Integer, ParameterDirection.Input)
                ' Val reads only the leading number, so "12abc" becomes 12 and an empty box
                ' becomes 0.
                Con.AddParameter(cmd1, "PsNominalValue", Val(txt_PrefNominal.Text.Trim), OleDbType.Integer, ParameterDirection.Input)
                Con.AddParameter(cmd1, "SubsidiaryAvail", Subsidiary, OleDbType.Integer, ParameterDirection.Input)
                ' For INDIA the code comes from the state list's parallel ItemData at the selected
                ' index. Any other country stores the fixed code 111 whatever state is chosen.
                If cmb_country.Text = "INDIA" Then
                    Con.AddParameter(cmd1, "StateCode", cmb_state.ItemData(cmb_state.SelectedIndex), OleDbType.Integer, ParameterDirection.Input)
                Else

                    Con.AddParameter(cmd1, "StateCode", 111, OleDbType.Integer, ParameterDirection.Input)
                End If

                ' Relies on BindCountry having filled Items and ItemData in step, so the selected
                ' index finds the matching country code.
                Con.AddParameter(cmd1, "CountryCode", cmb_country.ItemData(cmb_country.SelectedIndex), OleDbType.Integer, ParameterDirection.Input)
                Con.AddParameter(cmd1, " CompanyListed", cmpno, OleDbType.Integer, ParameterDirection.Input)
                Con.AddParameter(cmd1, " HoldingCompany", HoldingType, OleDbType.Integer, ParameterDirection.Input)
                Con.AddParameter(cmd1, " RelatedParty", RelaPaty, OleDbType.Integer, ParameterDirection.Input)
                Con.AddParameter(cmd1, " SubsidiaryCompany", SubsidiaryHold, OleDbType.Integer, ParameterDirection.Input)
                Con.AddParameter(cmd1, "NatureOfReport", cmb_NatureOfReport.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "TypeOfIncomeStatement", cmb_TypeOfIncomeStatement.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "TypeOfBalanceSheet", cmb_TypeOfBalanceSheet.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "TypeOfCashFlow", cmb_TypeOfCashFlow.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmd1, "CompanyPAN", txt_CompanyPAN.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                ' IIf yields the text "1" or "0", which matches the VarChar type given for
                ' Flag_C1.
                Con.AddParameter(cmd1, "Flag_C1", IIf(Chk_YrOfOp.Checked, "1", "0"), OleDbType.VarChar, ParameterDirection.Input)
                ' Like cmd1, this update has no WHERE clause, so the login, password and display
                ' name are written to every Users row in the company file.
                cmdUsers.CommandText = "Update Users set UserName=@UserName,UserPassword=@UserPassword, DisplayUserName=@DisplayUserName  "
                Con.AddParameter(cmdUsers, "UserName", txt_Login.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmdUsers, "UserPassword", txt_Password.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                Con.AddParameter(cmdUsers, "DisplayUserName", txt_Name.Text.Trim, OleDbType.VarChar, ParameterDirection.Input)
                ' Each link id is deleted and then inserted again below, so saving twice still
                ' leaves one row per id instead of duplicates.
                cmd_delNotesAccountLink.CommandText = "delete from NotesToAccount where LinkID=@Linkid"
                cmd_delNotesAccountLink.CommandTimeout = 120
                cmd_delNotesAccountLink.CommandType = CommandType.Text
                Con.AddParameter(cmd_delNotesAccountLink, "LinkId", 3679, OleDbType.Integer, ParameterDirection.Input)
                Con.ExecuteNonQuery(cmd_delNotesAccountLink)

                cmd_delNotesAccountLinkRel.CommandText = "delete from NotesToAccount where LinkID=@Linkid"
                cmd_delNotesAccountLinkRel.CommandTimeout = 120
                cmd_delNotesAccountLinkRel.CommandType = CommandType.Text
                Con.AddParameter(cmd_delNotesAccountLinkRel, "LinkId", 3829, OleDbType.Integer, ParameterDirection.Input)
                Con.ExecuteNonQuery(cmd_delNotesAccountLinkRel)


                ' The notes link stores text flags rather than integers. For example, ticking
                ' rbtn_SCyes gives SubsidiaryHold = 1, so "true" is stored under link 3679; RPData
                ' follows HoldingType and is stored under 3829.
                Dim SHData As String = ""
                Dim RPData As String = ""
                If SubsidiaryHold = 1 Then
                    SHData = "true"
                Else
                    SHData = "false"
                End If
                If HoldingType = 1 Then
                    RPData = "true"
                Else
                    RPData = "false"
                End If

                ' The two inserts run right away, before the row-count checks that decide whether
                ' the transaction is committed.
                cmd_NotesAccountLink.CommandText = "insert into NotesToAccount(LinkId,Data)values(@LinkId,@Data)"
                cmd_NotesAccountLink.CommandTimeout = 120
                cmd_NotesAccountLink.CommandType = CommandType.Text
                Con.AddParameter(cmd_NotesAccountLink, "LinkId", 3679, OleDbType.Integer, ParameterDirection.Input)
                Con.AddParameter(cmd_NotesAccountLink, "Data", SHData, OleDbType.VarChar, ParameterDirection.Input)
                Con.ExecuteNonQuery(cmd_NotesAccountLink)

                cmd_NotesAccountLinkRel.CommandText = "insert into NotesToAccount(LinkId,Data)values(@LinkId,@Data)"
                cmd_NotesAccountLinkRel.CommandTimeout = 120
                cmd_NotesAccountLinkRel.CommandType = CommandType.Text
                Con.AddParameter(cmd_NotesAccountLinkRel, "LinkId", 3829, OleDbType.Integer, ParameterDirection.Input)
                Con.AddParameter(cmd_NotesAccountLinkRel, "Data", RPData, OleDbType.VarChar, ParameterDirection.Input)
                Con.ExecuteNonQuery(cmd_NotesAccountLinkRel)

                ' "Indirect Method" sets Extra3 to "C" on the indirect-method row and "SubItem" on
                ' the direct-method row. The same pair is written in MasterTreecalnew, MasterTree
                ' and MasterTreeTemplate.
                If cmb_TypeOfCashFlow.Text = "Indirect Method" Then


                    cmdInactiveruleActiveProperty.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactiveruleActiveProperty, "Extra3", "C", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactiveruleActiveProperty, "Name", "StatementOfCashFlowsIndirectMethod", OleDbType.VarChar, ParameterDirection.Input)


                    cmdInactiveruleActivityStatus.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactiveruleActivityStatus, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactiveruleActivityStatus, "Name", "StatementOfCashFlowsDirectMethod", OleDbType.VarChar, ParameterDirection.Input)

                    cmdInactiveivaruleActiveProperty.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactiveivaruleActiveProperty, "Extra3", "C", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactiveivaruleActiveProperty, "Name", "StatementOfCashFlowsIndirectMethod", OleDbType.VarChar, ParameterDirection.Input)


                    cmdInactiveivaruleActivityStatus.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactiveivaruleActivityStatus, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactiveivaruleActivityStatus, "Name", "StatementOfCashFlowsDirectMethod", OleDbType.VarChar, ParameterDirection.Input)

                    cmdInactiveruleActivePropertyTemplate.CommandText = "update MasterTreeTemplate set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactiveruleActivePropertyTemplate, "Extra3", "C", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactiveruleActivePropertyTemplate, "Name", "StatementOfCashFlowsIndirectMethod", OleDbType.VarChar, ParameterDirection.Input)


                    cmdInactiveruleActivityStatusTemplate.CommandText = "update MasterTreeTemplate set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactiveruleActivityStatusTemplate, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactiveruleActivityStatusTemplate, "Name", "StatementOfCashFlowsDirectMethod", OleDbType.VarChar, ParameterDirection.Input)

                Else

                    ' Every other choice, including "Direct Method" and "Not Applicable", swaps
                    ' the pair: the direct-method row gets "C" and the indirect-method row gets
                    ' "SubItem".
                    cmdInactiveruleActiveProperty.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactiveruleActiveProperty, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactiveruleActiveProperty, "Name", "StatementOfCashFlowsIndirectMethod", OleDbType.VarChar, ParameterDirection.Input)


                    cmdInactiveruleActivityStatus.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactiveruleActivityStatus, "Extra3", "C", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactiveruleActivityStatus, "Name", "StatementOfCashFlowsDirectMethod", OleDbType.VarChar, ParameterDirection.Input)

                    cmdInactiveivaruleActiveProperty.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactiveivaruleActiveProperty, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactiveivaruleActiveProperty, "Name", "StatementOfCashFlowsIndirectMethod", OleDbType.VarChar, ParameterDirection.Input)


                    cmdInactiveivaruleActivityStatus.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactiveivaruleActivityStatus, "Extra3", "C", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactiveivaruleActivityStatus, "Name", "StatementOfCashFlowsDirectMethod", OleDbType.VarChar, ParameterDirection.Input)

                    cmdInactiveruleActivePropertyTemplate.CommandText = "update MasterTreetemplate set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactiveruleActivePropertyTemplate, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactiveruleActivePropertyTemplate, "Name", "StatementOfCashFlowsIndirectMethod", OleDbType.VarChar, ParameterDirection.Input)


                    cmdInactiveruleActivityStatusTemplate.CommandText = "update MasterTreetemplate set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactiveruleActivityStatusTemplate, "Extra3", "C", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactiveruleActivityStatusTemplate, "Name", "StatementOfCashFlowsDirectMethod", OleDbType.VarChar, ParameterDirection.Input)

                End If

                ' "Main" gives IncomeStatementMain the value "I" and IncomeStatementAlternative
                ' "SubItem"; "Alternative" reverses them. Only these two choices give the six
                ' income-statement commands any SQL.
                If cmb_TypeOfIncomeStatement.Text = "Main" Then
                    cmdsuruleActiveRight.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdsuruleActiveRight, "Extra3", "I", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdsuruleActiveRight, "Name", "IncomeStatementMain", OleDbType.VarChar, ParameterDirection.Input)

                    cmdInactivesuruleActiveRight.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactivesuruleActiveRight, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactivesuruleActiveRight, "Name", "IncomeStatementAlternative", OleDbType.VarChar, ParameterDirection.Input)

                    cmdruleActiveProperty.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdruleActiveProperty, "Extra3", "I", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdruleActiveProperty, "Name", "IncomeStatementMain", OleDbType.VarChar, ParameterDirection.Input)

                    cmdruleActivityStatus.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdruleActivityStatus, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdruleActivityStatus, "Name", "IncomeStatementAlternative", OleDbType.VarChar, ParameterDirection.Input)

                    cmdivaruleActiveProperty.CommandText = "update MasterTreeTemplate set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdivaruleActiveProperty, "Extra3", "I", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdivaruleActiveProperty, "Name", "IncomeStatementMain", OleDbType.VarChar, ParameterDirection.Input)

                    cmdivaruleActivityStatus.CommandText = "update MasterTreeTemplate set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdivaruleActivityStatus, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdivaruleActivityStatus, "Name", "IncomeStatementAlternative", OleDbType.VarChar, ParameterDirection.Input)
                ElseIf cmb_TypeOfIncomeStatement.Text = "Alternative" Then
                    cmdsuruleActiveRight.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdsuruleActiveRight, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdsuruleActiveRight, "Name", "IncomeStatementMain", OleDbType.VarChar, ParameterDirection.Input)

                    cmdInactivesuruleActiveRight.CommandText = "update MasterTreecalnew set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdInactivesuruleActiveRight, "Extra3", "I", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdInactivesuruleActiveRight, "Name", "IncomeStatementAlternative", OleDbType.VarChar, ParameterDirection.Input)

                    cmdruleActiveProperty.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdruleActiveProperty, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdruleActiveProperty, "Name", "IncomeStatementMain", OleDbType.VarChar, ParameterDirection.Input)

                    cmdruleActivityStatus.CommandText = "update MasterTree set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdruleActivityStatus, "Extra3", "I", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdruleActivityStatus, "Name", "IncomeStatementAlternative", OleDbType.VarChar, ParameterDirection.Input)

                    cmdivaruleActiveProperty.CommandText = "update MasterTreetemplate set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdivaruleActiveProperty, "Extra3", "SubItem", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdivaruleActiveProperty, "Name", "IncomeStatementMain", OleDbType.VarChar, ParameterDirection.Input)

                    cmdivaruleActivityStatus.CommandText = "update MasterTreetemplate set Extra3=@Extra3 where name=@name"
                    Con.AddParameter(cmdivaruleActivityStatus, "Extra3", "I", OleDbType.VarChar, ParameterDirection.Input)
                    Con.AddParameter(cmdivaruleActivityStatus, "Name", "IncomeStatementAlternative", OleDbType.VarChar, ParameterDirection.Input)
                End If
                ' The income-statement updates run without their counts being checked, so a
                ' missing row in any tree table does not stop the save.
                Con.ExecuteNonQuery(cmdsuruleActiveRight)
                Con.ExecuteNonQuery(cmdInactivesuruleActiveRight)

                Con.ExecuteNonQuery(cmdruleActiveProperty)
                Con.ExecuteNonQuery(cmdruleActivityStatus)
                Con.ExecuteNonQuery(cmdivaruleActiveProperty)
                Con.ExecuteNonQuery(cmdivaruleActivityStatus)

                ' VB's And evaluates every operand, so all six cash-flow updates run even after
                ' one returns 0. Any zero count skips the commit, and the method returns False.
                If Con.ExecuteNonQuery(cmdInactiveruleActiveProperty) > 0 And
                Con.ExecuteNonQuery(cmdInactiveruleActivityStatus) > 0 And
                Con.ExecuteNonQuery(cmdInactiveivaruleActiveProperty) > 0 And
                Con.ExecuteNonQuery(cmdInactiveivaruleActivityStatus) > 0 And
                Con.ExecuteNonQuery(cmdInactiveruleActivePropertyTemplate) > 0 And
                Con.ExecuteNonQuery(cmdInactiveruleActivityStatusTemplate) > 0 Then
                    ' The company row, the Users rows and the organisation rename must all
                    ' succeed. The organisation call's result is used directly as a condition, so
                    ' a nonzero row count counts as success.
                    If Con.ExecuteNonQuery(cmd1) > 0 And Con.ExecuteNonQuery(cmdUsers) > 0 _
                           And OrgCon.ExecuteNonQuery(cmd) Then
                        result = True
                    End If


                    ' The organisation file commits first and the company file second. Each is a
                    ' separate transaction, so they are finalised one after the other.
                    If result = True Then
                        OrgCon.Commit()
                        Con.Commit()
                        UpdateCompanyData = True
                    Else
                        Con.RollBack()
                        OrgCon.RollBack()
                    End If

                End If
            Catch ex As Exception
                ' Both transactions are undone and the exception is passed on to the outer
                ' handler, which shows it in a message box.
                Con.RollBack()
                OrgCon.RollBack()
                Throw
            Finally
                ' Runs on every path out of the inner Try, including the early Exit Function
                ' returns, so neither connection stays open.
                OrgCon.Close()
                Con.Close()
            End Try

        Catch ex As Exception
            ' Errors are shown to the user instead of being passed to the caller, and the function
            ' then returns False.
            MsgBox(ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Fills the cash-flow choices in this order, so index 1 is "Indirect Method", which becomes
    ''' the default. Each call adds the three items again.
    ''' </summary>
    Private Sub TypeOfCashFlow()
        cmb_TypeOfCashFlow.Items.Add("Direct Method")
        cmb_TypeOfCashFlow.Items.Add("Indirect Method")
        cmb_TypeOfCashFlow.Items.Add("Not Applicable")
        ' The default must match the exact text "Indirect Method" that UpdateCompanyData compares
        ' against when choosing the Extra3 values.
        cmb_TypeOfCashFlow.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Fills the country combo box and its parallel ItemData list from Countrymas, so that each
    ''' visible entry has its country code at the same index.
    ''' </summary>
    Private Sub BindCountry()
        Dim Cmd As New OleDbCommand
        Dim Con As ConClass
        Dim ret As Boolean = False
        Dim cnt As Integer

        ' Uses whatever file DBName currently names. After UpdateCompanyData has run, that is the
        ' company file rather than WCORG.mdb.
        ConClass.CreateAccessConnection(DbFullPathName, "admin", "<access-db-password>", DBName)
        Con = New ConClass(DBName)
        Try
            Con.Open()

            If Con.IsConnectionExist = False Then
                Exit Sub
            End If
            If Con.Open = False Then
                Exit Sub
            End If
            If Con.BeginTransaction = False Then
                Exit Sub
            End If
            Cmd.CommandText = "Select * from Countrymas order by countryname"
            Cmd.CommandTimeout = 120
            Cmd.CommandType = CommandType.Text



            Dim Ds_userright As New DataSet
            Ds_userright = Con.GetDataSet(Cmd)
            ' The blank first entry, with code 0, shifts the countries by one: the first
            ' Countrymas row sits at index 1.
            cmb_country.Items.Add((""))
            cmb_country.ItemData.Add((0))
            ' Items and ItemData are added in pairs in countryname order, which keeps their
            ' indexes aligned for the lookups in UpdateCompanyData.
            For cnt = 0 To Ds_userright.Tables(0).Rows.Count - 1
                cmb_country.Items.Add(Ds_userright.Tables(0).Rows(cnt).Item("countryname"))
                cmb_country.ItemData.Add(Ds_userright.Tables(0).Rows(cnt).Item("countrycode"))
            Next
            ' Index 101 is the 101st country in name order, because of the blank entry at index 0.
            ' With fewer than 102 entries this assignment throws, and the Catch below shows the
            ' error.
            cmb_country.SelectedIndex = 101
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            Con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads every CompanyName from the organisation database into the form-level DS_Comp. It uses
    ''' a plain OleDbConnection built from ConnSTR rather than ConClass.
    ''' </summary>
    Private Sub GetComps()

        Dim conn As OleDbConnection = New OleDbConnection(ConnSTR & "WCORG.mdb")
        Dim cmdCompanyNames As OleDbCommand = New OleDbCommand("", conn)
        Try

            conn.Open()
            cmdCompanyNames.CommandText = "Select CompanyName from Organisation"

            cmdCompanyNames.CommandTimeout = 120
            cmdCompanyNames.CommandType = CommandType.Text
            ' A new DataSet replaces the previous one on each call, so names from an earlier load
            ' do not pile up.
            DS_Comp = New DataSet

            ' Fill puts the rows into a table the adapter creates, which other code reaches as
            ' DS_Comp.Tables(0).
            Dim da As New OleDbDataAdapter(cmdCompanyNames)
            da.Fill(DS_Comp)


        Catch ex As Exception
            ' If opening or filling fails, DS_Comp is left as the empty DataSet created above,
            ' after the error is shown.
            MsgBox(ex.ToString)

        Finally
            conn.Close()
        End Try
    End Sub

End Class
