Imports System.Data.OleDb
Imports System.IO
Imports System.Xml
Public Class frm_ImportXML
    ''' <summary>
    ''' The fields below are shared by the handlers and by every recursive call, so each call
    ''' overwrites nName, nValue, nYear, dr1 and path. TraverseNodeNew reassigns them before it uses
    ''' them.
    ''' </summary>
    Dim ofd As OpenFileDialog
    ''' <summary>
    ''' Load fills this DataSet. Table 0 is the master tree and table 1 is the calculation tree, and
    ''' the traversal code reaches them only by these indexes.
    ''' </summary>
    Dim DS_Master As DataSet
    Dim cmd As OleDbCommand
    ''' <summary>
    ''' Load opens this connection and then closes it. The import click reopens it, and the Save
    ''' methods must run while the click holds it open.
    ''' </summary>
    Dim conn As OleDbConnection
    Dim nName As String
    Dim nValue As String
    Dim nYear As String
    Dim dr1() As DataRow
    Dim path As String
    Dim TagType As String
    Dim gid As Integer
    Dim NOdeName As String = ""
    ''' <summary>
    ''' For each tuple member name, holds the last GroupId given to it. It is rebuilt on every
    ''' click, so numbering starts again at 1 for each import.
    ''' </summary>
    Dim dt_TuppleData As DataTable
    Private Sub btn_import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_import.Click
        dt_TuppleData = New DataTable
        dt_TuppleData.Columns.Add("TuppleName", Type.GetType("System.String"))
        dt_TuppleData.Columns.Add("Lid", Type.GetType("System.Double"))
        dt_TuppleData.Columns.Add("Pid", Type.GetType("System.Double"))
        dt_TuppleData.Columns.Add("Gid", Type.GetType("System.Double"))
        dt_TuppleData.AcceptChanges()
        ofd = New OpenFileDialog
        Try
            ofd.Filter = "XML Document(.xml)|*.xml"
            If ofd.ShowDialog = DialogResult.Cancel Then Exit Sub
            ' Each company has its own database file, named by Global_Comp plus ".mdb".
            conn = New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
            conn.Open()
            Dim xdc As New XmlDocument
            ' With no resolver, Load does not fetch external DTDs or entities that the file refers
            ' to.
            xdc.XmlResolver = Nothing
            xdc.Load(ofd.FileName)
            Dim rd As XmlNodeList
            ' "." selects the document node itself. ChildNodes(3) is its fourth top-level node,
            ' which the code takes as the report root. If there are fewer nodes, the exception
            ' ends the import through the Catch.
            rd = xdc.SelectNodes(".")
            Dim si As Int32 = 0
            For Each xn As XmlNode In rd.Item(0).ChildNodes(3).ChildNodes
                si += 1
                If xn.Name.ToLower.Contains("ReservesSurplus".ToLower) Then
                End If
                TraverseNodeNew(xn)
            Next
        Catch ex As Exception
            MessageBox.Show("Import did not complete: " & ex.Message, "Import XML", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Exit Sub on Cancel still runs this Finally. conn then still holds the connection
            ' that Load closed, and closing it again has no effect.
            conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' An element with more than one child node, or whose single child is an element, is a
    ''' container: only its prefixed children are visited, which skips text nodes. Any other
    ''' element is a fact, and it is matched by local name against the master tree.
    ''' </summary>
    Private Sub TraverseNodeNew(ByVal node As System.Xml.XmlNode)
        Try

            If node.HasChildNodes Then
                If node.ChildNodes.Count > 1 OrElse node.FirstChild.NodeType = XmlNodeType.Element Then
                    For Each xn As XmlNode In node.ChildNodes
                        If xn.Prefix.Trim <> "" Then
                            TraverseNodeNew(xn)
                        End If
                    Next
                    Exit Sub
                End If
            End If
            nName = node.Name
            ' Strips the prefix, so "p:ShareCapital" becomes "ShareCapital". A name without ":"
            ' gives LastIndexOf -1, so Substring(0) keeps the whole name.
            nName = nName.Substring(nName.LastIndexOf(":") + 1).Trim()
            If nName.ToLower.Contains("ReservesSurplus".ToLower) Then
            End If
            ' One name can match several master rows, and each matching row is stored separately.
            If DS_Master.Tables(0).Select("Name='" & nName & "'").Length > 0 Then
                dr1 = DS_Master.Tables(0).Select("Name='" & nName & "'")
                For Each drow In dr1
                    nValue = node.InnerText
                    ' Drops the first character of contextRef, so "C2011" gives "2011". A missing
                    ' attribute throws, and the Catch then abandons this node only; the caller
                    ' goes on with its next sibling.
                    nYear = node.Attributes("contextRef").Value.Substring(1)
                    path = drow("Path").ToString.Substring(3)

                    ' Keeps the first segment after the first three characters: "ab\12\57\"
                    ' becomes "12\57\" and then "12". If no backslash remains, Substring throws.
                    path = path.Substring(0, path.IndexOf("\"))
                    If CheckIfUnderTuple(Val(drow("Id"))) Then
                        ' Numbering per member name: the first occurrence gets GroupId 1 and a
                        ' tracking row. Later ones get the stored Gid + 1, and the stored Gid is
                        ' then raised. Three occurrences get 1, 2, 3, so the members of the nth
                        ' tuple instance share n.
                        If dt_TuppleData.Select("TuppleName = '" & drow("Name") & "'").Length > 0 Then
                            SaveTUppleNodes(Val(drow("ID")), Val(drow("PatentID")), drow("Name"), nValue, nYear, (dt_TuppleData.Select("TuppleName = '" & drow("Name") & "'")(0)("Gid") + 1).ToString)
                            dt_TuppleData.Select("TuppleName = '" & drow("Name") & "'")(0)("Gid") += 1
                        Else
                            SaveTUppleNodes(Val(drow("ID")), Val(drow("PatentID")), drow("Name"), nValue, nYear, 1)
                            dt_TuppleData.Rows.Add(drow("Name"), drow("Id"), drow("PatentId"), 1)
                        End If
                    Else
                        ' Names that are also in the calculation tree are stored as amounts,
                        ' picked by year. Years other than "2011" and "2010" are not stored. All
                        ' other names go to NotesToAccount as text.
                        If DS_Master.Tables(1).Select("Name='" & nName & "'").Length > 0 Then
                            If nYear = "2011" Then
                                ' Val reads the leading number, so "1200.50" gives 1200.5 and text
                                ' with no leading digits gives 0.
                                SaveData_NB("LinkedAmount", Val(drow("ID")), Val(nValue))
                            ElseIf nYear = "2010" Then
                                SaveData_NB("PreviousLinkedAmount", Val(drow("ID")), Val(nValue))
                            End If
                        Else
                            SaveToNodes(Val(drow("ID")), Val(drow("PatentID")), drow("Name"), nValue, nYear)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Function CheckIfUnderTuple(ByVal id As Int32) As Boolean
        ' If id is not in table 0, indexing (0) throws and the caller's Catch handles it. A parent
        ' id that matches no row returns False.
        Dim pid As Int32 = DS_Master.Tables(0).Select("Id = " & id)(0)("PatentId")
        If DS_Master.Tables(0).Select("Id=" & pid & " and ItemType='tuple'").Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Recursive variant that visits the prefixed children first and then looks up the node itself,
    ''' so containers are matched too. It chooses how to store each row from the Extra3 column of
    ''' the row whose ID is the path segment.
    ''' </summary>
    Private Sub TraverseNode(ByVal node As System.Xml.XmlNode)


        Try

            If (node.Name.Contains("DetailsOfEveryClassOfShareCapital")) Then
                nName = node.Name

            End If
            If node.HasChildNodes Then
                For Each xn As XmlNode In node.ChildNodes
                    If xn.Prefix.Trim <> "" Then
                        TraverseNode(xn)
                    End If
                Next xn
            End If

            nName = node.Name
            nName = nName.Substring(nName.LastIndexOf(":") + 1).Trim()

            If DS_Master.Tables(0).Select("Name='" & nName & "'").Length > 0 Then
                dr1 = DS_Master.Tables(0).Select("Name='" & nName & "'")
                For Each drow In dr1
                    If DS_Master.Tables(0).Select("Name='" & nName & "' and ItemType='tuple'").Length > 0 Then
                        SaveToNodes(Val(drow("ID")), Val(drow("PatentID")), drow("Name"), nValue, nYear)
                    End If

                    nValue = node.InnerText
                    nYear = node.Attributes("contextRef").Value.Substring(1)
                    path = drow("Path").ToString.Substring(3)

                    path = path.Substring(0, path.IndexOf("\"))
                    ' The path segment is used as a row ID here, so a segment that is not numeric
                    ' or not found throws.
                    TagType = DS_Master.Tables(0).Select("ID=" & path)(0)("Extra3").ToString
                    If TagType = "B" Or TagType = "C" Then
                        If nYear = "2011" Then
                            SaveData_NB("LinkedAmount", Val(drow("ID")), Val(nValue))
                        ElseIf nYear = "2010" Then
                            SaveData_NB("PreviousLinkedAmount", Val(drow("ID")), Val(nValue))
                        End If
                    ElseIf TagType = "N" Then
                        gid += 1
                        SaveToNodes(Val(drow("ID")), Val(drow("PatentID")), drow("Name"), nValue, nYear)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Deleting before inserting leaves one row per LinkId in T_name, so importing again replaces
    ''' the amount instead of adding to it. OLE DB binds "?" placeholders by position, so the
    ''' parameters must be added in this order.
    ''' </summary>
    Private Sub SaveData_NB(ByVal T_name As String, ByVal ID As Double, ByVal Amt As Double)
        Try

            cmd = New OleDbCommand
            cmd.CommandText = "Delete From " & T_name & " Where LinkId=?"
            cmd.Parameters.AddWithValue("@LinkId", ID)
            cmd.Connection = conn
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand
            cmd.CommandText = "Insert into " & T_name & " (LinkId,Amount1) values (?,?)"
            cmd.Parameters.AddWithValue("@LinkId", ID)
            cmd.Parameters.AddWithValue("@Amount1", Amt)
            cmd.Connection = conn
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Always inserts and never deletes, so importing the same file twice stores each note twice.
    ''' </summary>
    Private Sub SaveToNodes(ByVal ID As Double, ByVal PatentID As Double, ByVal TagName As String, ByVal nValue As String, ByVal nYear As String)
        Try

            cmd = New OleDbCommand
            If TagName.Contains("Date") Then

                ' Turns "yyyy-mm-dd" into "yyyymmdd" for any tag whose name contains "Date".
                nValue = nValue.Replace("-", "")
            End If
            cmd.CommandText = "Insert into NotesToAccount (LinkId,ParentTupleID,TagName,Data,Flag1) values (?,?,?,?,?)"
            cmd.Parameters.AddWithValue("@LinkId", ID)
            cmd.Parameters.AddWithValue("@ParentTupleID", PatentID)
            cmd.Parameters.AddWithValue("@TagName", TagName)
            ' Typed as long text so that notes longer than a short text field can be bound.
            cmd.Parameters.Add("@Data", OleDbType.LongVarWChar).Value = nValue
            cmd.Parameters.AddWithValue("@Flag1", nYear)
            cmd.Connection = conn
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as SaveToNodes, except that GroupId keeps apart the repeated occurrences of one tuple
    ''' member.
    ''' </summary>
    Private Sub SaveTUppleNodes(ByVal ID As Double, ByVal PatentID As Double, ByVal TagName As String, ByVal nValue As String, ByVal nYear As String, ByVal GroupId As String)
        Try

            cmd = New OleDbCommand
            If TagName.Contains("Date") Then
                nValue = nValue.Replace("-", "")
            End If
            cmd.CommandText = "Insert into NotesToAccount (LinkId,ParentTupleID,TagName,Data,Flag1,GroupId) values (?,?,?,?,?,?)"
            cmd.Parameters.AddWithValue("@LinkId", ID)
            cmd.Parameters.AddWithValue("@ParentTupleID", PatentID)
            cmd.Parameters.AddWithValue("@TagName", TagName)
            cmd.Parameters.Add("@Data", OleDbType.LongVarWChar).Value = nValue
            cmd.Parameters.AddWithValue("@Flag1", nYear)
            ' GroupId arrives as text such as "2", and Val turns it back into a number.
            cmd.Parameters.AddWithValue("@GroupId", Val(GroupId))
            cmd.Connection = conn
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frm_ImportXML_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Loads both trees into memory once. The DataSet then serves every lookup during the import
    ''' after the connection is closed.
    ''' </summary>
    Private Sub frm_ImportXML_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        conn = New OleDbConnection(ConnSTR & Global_Comp & ".mdb")
        Try
            conn.Open()
            Dim da As New OleDbDataAdapter("Select * From MasterTreeCalNew", conn)
            DS_Master = New DataSet
            ' The Presentation fill must come first, because the code refers to this table as
            ' Tables(0).
            da.Fill(DS_Master, "Presentation")
            da.SelectCommand.CommandText = "Select * From CalculationTree"
            da.Fill(DS_Master, "Calculation")

        Catch ex As Exception
        Finally
            conn.Close()
        End Try


    End Sub
End Class
