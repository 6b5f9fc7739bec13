Imports System.Data.SqlClient
Public Class frmProcedureUtility

    ''' <summary>
    ''' Shared schema result. btnCompile_Click fills it from INFORMATION_SCHEMA.COLUMNS and
    ''' btnClasses_Click fills it from sp_columns. Each generator method reads it through
    ''' ds.Tables(0) and assumes it was filled just before the call.
    ''' </summary>
    Dim cmd As New SqlCommand
    Dim ds As DataSet
    ''' <summary>
    ''' Maps SQL type names to System type names for the generated class text. The dictionary
    ''' indexer throws KeyNotFoundException for any type not added here, such as money, nvarchar or
    ''' bit.
    ''' </summary>
    Dim dic_DataType As New Dictionary(Of String, String)
    ''' <summary>
    ''' Form-level loop counter shared by every For loop in the form. Each loop resets it, so no
    ''' value carries between methods.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Holds the metadata query text first, then is overwritten with the generated output that ends
    ''' up in txtDisplay.
    ''' </summary>
    Dim sql As String
    ''' <summary>
    ''' Name of the identity column. It is only assigned when a search loop finds one, so for a
    ''' table without one it keeps the value from an earlier table, or Nothing.
    ''' </summary>
    Dim m_PrimaryKey As String

    Private Sub frmProcedureUtility_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter (key code 13) is turned into Tab to move focus. A form-level KeyDown only sees
        ' keys typed in child controls when KeyPreview is on.
        If e.KeyCode = 13 Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Add throws on duplicate keys, so this must run once per form instance, which the Load
        ' event gives.
        Add_DictionaryValues()
    End Sub
    Private Sub Add_DictionaryValues()
        ' Each value is appended after "System." in the generated code, so a column of type int
        ' becomes a field declared As System.Int32.
        dic_DataType.Add("int", "Int32")
        dic_DataType.Add("datetime", "DateTime")
        dic_DataType.Add("decimal", "Double")
        dic_DataType.Add("numeric", "Double")
        dic_DataType.Add("varchar", "String")
        dic_DataType.Add("char", "String")
        dic_DataType.Add("float", "decimal")
        dic_DataType.Add("date", "Datetime")
        dic_DataType.Add("time", "time")
    End Sub
    Private Sub btnCompile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompile.Click
        ' Both names are required, because the procedure name goes after CREATE PROC and the table
        ' name drives the metadata query.
        If txtProcName.Text = "" Or txtTableName.Text = "" Then
            MsgBox("Please Fill Both TextBoxes ", MsgBoxStyle.Information)
            Exit Sub
        End If
        '   INFORMATION_SCHEMA.Columns 
        sql = " Select c.TABLE_NAME , c.COLUMN_NAME, c.DATA_TYPE aS TYPE_NAME, isnull(c.CHARACTER_MAXIMUM_LENGTH ,0) PRECISION,c.NUMERIC_PRECISION,  C.NUMERIC_SCALE AS SCALE,COLUMNPROPERTY(object_id(TABLE_NAME), COLUMN_NAME, 'IsIdentity') as IsIdentity  From Information_schema.columns C Where c.Table_Name = '" & txtTableName.Text.Replace("'", "''") & "' Order By IsIdentity Desc , c.Column_Name"

        ds = New DataSet
        ' The query orders by IsIdentity descending, then by column name, so an identity column
        ' always comes back as row 0. The generators rely on that when they skip row 0 from INSERT
        ' column lists and SET lists. Quotes in the table name are doubled, so the name stays
        ' inside the string literal.
        ds = comman_cls_obj.Return_DataSet(sql)
        ' No rows means no column anywhere matched the table name. The match is on TABLE_NAME
        ' only, with no schema filter.
        If ds.Tables(0).Rows.Count > 0 Then
            ' The radio buttons are tested in this order. rdoDrop is not among them, so with it
            ' selected the final message is shown.
            If rdoSave.Checked = True Then
                txtDisplay.Text = ""
                InsertFunction()
            ElseIf rdoUpdate.Checked = True Then
                txtDisplay.Text = ""
                UpdateFunction()
            ElseIf rdoDelete.Checked = True Then
                txtDisplay.Text = ""
                DeleteFunction()
            ElseIf rdoInsertUpdate.Checked = True Then
                txtDisplay.Text = ""
                InsertUpdate()
            Else
                MsgBox("Please Select Any one Specification for Create Procedure", MsgBoxStyle.Information)
            End If
        Else
            MsgBox("Table Name not Found , Please Verify.", MsgBoxStyle.Information)
            Exit Sub
        End If
    End Sub
    Private Sub InsertFunction()
        For i = 0 To ds.Tables(0).Rows.Count - 1
            If comman_cls_obj.dsvalue(ds, i, "IsIdentity", 0) = 1 Then
                m_PrimaryKey = comman_cls_obj.dsvalue(ds, i, "COLUMN_NAME", 0)
                Exit For
            End If
        Next
        sql = "Create Proc " & txtProcName.Text & vbCrLf & "(" & vbCrLf
        For i = 1 To ds.Tables(0).Rows.Count - 1
            ' The identity text is removed and the result trimmed, so a type name such as "int
            ' identity" becomes "int".
            sql = sql & "@" & ds.Tables(0).Rows(i)("COLUMN_NAME") & " " & Trim(ds.Tables(0).Rows(i)("TYPE_NAME").ToString.Replace("identity", ""))
            ' Only varchar, decimal, numeric and money get a size suffix; every other type is
            ' written bare. For varchar, PRECISION is the CHARACTER_MAXIMUM_LENGTH alias, which
            ' isnull turns to 0 when absent.
            If ds.Tables(0).Rows(i)("TYPE_NAME") = "varchar" Then
                sql = sql & "(" & ds.Tables(0).Rows(i)("PRECISION") & ")"
            ElseIf ds.Tables(0).Rows(i)("TYPE_NAME") = "decimal" Then
                sql = sql & "(" & ds.Tables(0).Rows(i)("NUMERIC_PRECISION") & "," & ds.Tables(0).Rows(i)("SCALE") & ")"
            ElseIf ds.Tables(0).Rows(i)("TYPE_NAME") = "numeric" Then
                sql = sql & "(" & ds.Tables(0).Rows(i)("NUMERIC_PRECISION") & "," & ds.Tables(0).Rows(i)("SCALE") & ")"
            ElseIf ds.Tables(0).Rows(i)("TYPE_NAME") = "money" Then
                sql = sql & "(" & ds.Tables(0).Rows(i)("NUMERIC_PRECISION") & "," & ds.Tables(0).Rows(i)("SCALE") & ")"
            End If
            ' Every row but the last is followed by a comma, so the list ends without a trailing
            ' comma. The same pattern is used by the other list loops.
            If i < ds.Tables(0).Rows.Count - 1 Then
                sql = sql & "," & vbCrLf
            Else
                sql = sql & vbCrLf
            End If
        Next
        sql = sql & ")" & vbCrLf
        sql = sql & "AS" & vbCrLf
        ' The table name from the text box is written into the statement as typed, without
        ' brackets or quoting.
        sql = sql & "INSERT INTO " & txtTableName.Text & vbCrLf
        sql = sql & "(" & vbCrLf
        For i = 1 To ds.Tables(0).Rows.Count - 1
            sql = sql & "" & ds.Tables(0).Rows(i)("COLUMN_NAME")
            If i < ds.Tables(0).Rows.Count - 1 Then
                sql = sql & "," & vbCrLf
            Else
                sql = sql & vbCrLf
            End If
        Next
        sql = sql & ")" & vbCrLf
        sql = sql & "Values" & vbCrLf
        sql = sql & "(" & vbCrLf
        For i = 1 To ds.Tables(0).Rows.Count - 1
            sql = sql & "@" & ds.Tables(0).Rows(i)("COLUMN_NAME")
            If i < ds.Tables(0).Rows.Count - 1 Then
                sql = sql & "," & vbCrLf
            Else
                sql = sql & vbCrLf
            End If
        Next
        sql = sql & ")" & vbCrLf
        txtDisplay.Text = sql
        ' This releases the metadata. Each btnCompile click fetches a new DataSet, so nothing
        ' later reads the old one.
        ds.Dispose()
    End Sub
    Private Sub UpdateFunction()
        For i = 0 To ds.Tables(0).Rows.Count - 1
            If comman_cls_obj.dsvalue(ds, i, "IsIdentity", 0) = 1 Then
                m_PrimaryKey = comman_cls_obj.dsvalue(ds, i, "COLUMN_NAME", 0)
                Exit For
            End If
        Next
        sql = "Create Proc " & txtProcName.Text & vbCrLf & "(" & vbCrLf
        ' This starts at 0, unlike the INSERT parameter loop, so the key column is also declared
        ' as a parameter.
        For i = 0 To ds.Tables(0).Rows.Count - 1
            sql = sql & "@" & ds.Tables(0).Rows(i)("COLUMN_NAME") & " " & Trim(ds.Tables(0).Rows(i)("TYPE_NAME").ToString.Replace("identity", ""))
            If ds.Tables(0).Rows(i)("TYPE_NAME") = "varchar" Then
                sql = sql & "(" & ds.Tables(0).Rows(i)("PRECISION") & ")"
            ElseIf ds.Tables(0).Rows(i)("TYPE_NAME") = "decimal" Then
                sql = sql & "(" & ds.Tables(0).Rows(i)("NUMERIC_PRECISION") & "," & ds.Tables(0).Rows(i)("SCALE") & ")"
            ElseIf ds.Tables(0).Rows(i)("TYPE_NAME") = "numeric" Then
                sql = sql & "(" & ds.Tables(0).Rows(i)("NUMERIC_PRECISION") & "," & ds.Tables(0).Rows(i)("SCALE") & ")"
            ElseIf ds.Tables(0).Rows(i)("TYPE_NAME") = "money" Then
                sql = sql & "(" & ds.Tables(0).Rows(i)("NUMERIC_PRECISION") & "," & ds.Tables(0).Rows(i)("SCALE") & ")"
            End If
            If i < ds.Tables(0).Rows.Count - 1 Then
                sql = sql & "," & vbCrLf
            Else
                sql = sql & vbCrLf
            End If
        Next
        sql = sql & ")" & vbCrLf
        sql = sql & "AS" & vbCrLf
        sql = sql & "UPDATE " & txtTableName.Text & vbCrLf
        sql = sql & "SET" & vbCrLf
        For i = 1 To ds.Tables(0).Rows.Count - 1
            sql = sql & "" & ds.Tables(0).Rows(i)("COLUMN_NAME") & " = @" & ds.Tables(0).Rows(i)("COLUMN_NAME")
            If i < ds.Tables(0).Rows.Count - 1 Then
                sql = sql & "," & vbCrLf
            Else
                sql = sql & vbCrLf
            End If
        Next
        sql = sql & "WHERE" & vbCrLf
        ' The WHERE clause depends on the identity search above having found a column in this
        ' table.
        sql = sql & "" & m_PrimaryKey & " = @" & m_PrimaryKey
        txtDisplay.Text = sql
        ds.Dispose()
    End Sub
    ''' <summary>
    ''' Builds a single-parameter DELETE procedure. The parameter comes from row 0 and the WHERE
    ''' column from m_PrimaryKey, so the two name the same column only when row 0 is the identity
    ''' column. The parameter type gets no size suffix.
    ''' </summary>
    Private Sub DeleteFunction()
        For i = 0 To ds.Tables(0).Rows.Count - 1
            If comman_cls_obj.dsvalue(ds, i, "IsIdentity", 0) = 1 Then
                m_PrimaryKey = comman_cls_obj.dsvalue(ds, i, "COLUMN_NAME", 0)
                Exit For
            End If
        Next
        sql = "Create Proc " & txtProcName.Text & vbCrLf & "(" & vbCrLf
        sql = sql & "@" & ds.Tables(0).Rows(0)("COLUMN_NAME") & " " & Trim(ds.Tables(0).Rows(0)("TYPE_NAME").ToString.Replace("identity", ""))
        sql = sql & ")" & vbCrLf
        sql = sql & "AS" & vbCrLf
        sql = sql & "DELETE FROM " & txtTableName.Text & vbCrLf
        sql = sql & "WHERE" & vbCrLf
        sql = sql & "" & m_PrimaryKey & " = @" & m_PrimaryKey
        txtDisplay.Text = sql
    End Sub

    ''' <summary>
    ''' Sends whatever txtDisplay holds as one command on the shared conn, which must already be
    ''' open. It should be procedure text from btnCompile, since the class text from btnClasses is
    ''' not SQL. No Try is used, so a database error propagates out of the click handler.
    ''' </summary>
    Private Sub btnSaved_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaved.Click
        Dim cmd As New SqlCommand
        cmd = New SqlCommand
        cmd.CommandText = txtDisplay.Text.ToString
        cmd.Connection = conn
        cmd.ExecuteNonQuery()
        MsgBox("Sucessfully saved", MsgBoxStyle.Information)
        txtDisplay.Clear()
    End Sub

    ''' <summary>
    ''' The proposed procedure name is the table name plus a suffix. It is only set when the radio
    ''' button becomes checked and a table name is present, so a table chosen later does not rename
    ''' it.
    ''' </summary>
    Private Sub rdoSave_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoSave.CheckedChanged
        If rdoSave.Checked = True Then
            If txtTableName.Text <> "" Then
                txtProcName.Text = txtTableName.Text & "_Insert"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Generates VB source text: a property class cls_&lt;table&gt;_Prp with one field and one
    ''' property per column, and a class cls_&lt;table&gt; with Insert_Update and Delete methods
    ''' that call a stored procedure through a SqlCommand.
    ''' </summary>
    Private Sub btnClasses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClasses.Click
        Dim classText As String = ""
        If txtTableName.Text = "" Then
            MsgBox("Please Mention table Name ", MsgBoxStyle.Information)
            Exit Sub
        End If
        txtDisplay.Text = ""
        ' sp_columns reports identity columns with a type name like "int identity". That is why
        ' the key search compares against that text and the type lookups strip "identity".
        sql = "sp_columns '" & txtTableName.Text.Replace("'", "''") & "'"
        ds = New DataSet
        ds = comman_cls_obj.Return_DataSet(sql)
        ' This metadata is not sorted by IsIdentity, so the key is found by type name, and row 0
        ' is whichever column sp_columns lists first.
        For i = 0 To ds.Tables(0).Rows.Count - 1
            If comman_cls_obj.dsvalue(ds, i, "Type_Name", 0) = "int identity" Then
                m_PrimaryKey = comman_cls_obj.dsvalue(ds, i, "COLUMN_NAME", 0)
                Exit For
            End If
        Next
        If ds.Tables(0).Rows.Count > 0 Then
            ' Mid from position 1 for the full length returns the whole table name. It becomes
            ' both the namespace and the class name stem.
            sql = "Imports System.Data.SqlClient" & vbCrLf & "Namespace " & Mid(txtTableName.Text, 1, txtTableName.Text.Length) & vbCrLf & "         Public Class cls_" & Mid(txtTableName.Text, 1, txtTableName.Text.Length) & "_Prp" & vbCrLf & "                   " & vbCrLf
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' Each column becomes a backing field named exactly as the column. Its type comes
                ' from the stripped type name passed through dic_DataType.
                sql = sql & "                 Dim " & ds.Tables(0).Rows(i)("COLUMN_NAME") & " as System." & dic_DataType(Trim(ds.Tables(0).Rows(i)("TYPE_NAME").ToString.Replace("identity", ""))) & "" & vbCrLf
            Next
            sql = sql & "                   " & vbCrLf
            sql = sql & "                   " & vbCrLf
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' The property is named "p" plus the column name, so its name never clashes with
                ' the backing field declared above.
                sql = sql & "                   Public Property p" & ds.Tables(0).Rows(i)("COLUMN_NAME") & " () As System." & dic_DataType(Trim(ds.Tables(0).Rows(i)("TYPE_NAME").ToString.Replace("identity", ""))) & "" & vbCrLf
                sql = sql & "                           Get" & vbCrLf
                sql = sql & "                                     Return " & ds.Tables(0).Rows(i)("COLUMN_NAME") & "" & vbCrLf
                sql = sql & "                           End Get" & vbCrLf
                sql = sql & "                           Set(ByVal value As System." & dic_DataType(Trim(ds.Tables(0).Rows(i)("TYPE_NAME").ToString.Replace("identity", ""))) & ")" & vbCrLf
                sql = sql & "                                     " & ds.Tables(0).Rows(i)("COLUMN_NAME") & " = value " & "" & vbCrLf
                sql = sql & "                           End Set" & vbCrLf
                sql = sql & "                   End Property" & vbCrLf
                sql = sql & "                   " & vbCrLf
            Next
            sql = sql & "                   " & vbCrLf
            sql = sql & "         End Class" & vbCrLf & "          Public Class cls_" & Mid(txtTableName.Text, 1, txtTableName.Text.Length) & vbCrLf
            ' Two passes emit the Insert_Update method (ik = 1) and then the Delete method (ik =
            ' 2). Both share the same signature and command setup.
            For ik = 1 To 2
                If ik = 1 Then
                    classText = "Insert_Update"
                ElseIf ik = 2 Then
                    classText = "Delete"
                End If
                sql = sql & "                   Public Sub " & classText & "(ByRef ScopeID as integer, ByVal obj As cls_" & Mid(txtTableName.Text, 1, txtTableName.Text.Length) & "_Prp,ByVal cmd As SqlCommand, ProcedureName As String)" & vbCrLf
                sql = sql & "                                     cmd.CommandText = ProcedureName " & vbCrLf
                sql = sql & "                                     cmd.CommandType = CommandType.StoredProcedure" & vbCrLf
                sql = sql & "                                     cmd.Parameters.Clear()" & vbCrLf
                If ik = 1 Then
                    ' With InsertUpdate selected, row 0 is always passed, matching the
                    ' InsertUpdate procedure, which declares every column. Otherwise the key
                    ' parameter is only added when its value is above 0.
                    If rdoInsertUpdate.Checked = True Then
                        sql = sql & "                                     cmd.Parameters.AddWithValue(""@" & ds.Tables(0).Rows(0)("COLUMN_NAME") & """ , obj.p" & ds.Tables(0).Rows(0)("COLUMN_NAME") & ")" & "" & vbCrLf
                    Else
                        sql = sql & "                       If obj.p" & m_PrimaryKey & " > 0 Then " & vbCrLf & "                               cmd.Parameters.AddWithValue(""@" & m_PrimaryKey & """ , obj.p" & m_PrimaryKey & ")" & vbCrLf & "                       End If " & vbCrLf
                    End If
                    For i = 1 To ds.Tables(0).Rows.Count - 1
                        sql = sql & "                                     cmd.Parameters.AddWithValue(""@" & ds.Tables(0).Rows(i)("COLUMN_NAME") & """ , obj.p" & ds.Tables(0).Rows(i)("COLUMN_NAME") & ")" & "" & vbCrLf
                    Next

                ElseIf ik = 2 Then
                    i = 0
                    sql = sql & "                                     cmd.Parameters.AddWithValue(""@" & m_PrimaryKey & """ , obj.p" & m_PrimaryKey & ")" & vbCrLf

                End If
                If ik = 1 Then
                    ' Only Insert_Update registers @ScopeID as an output parameter, matching the
                    ' "@ScopeID Int Out" that InsertUpdate declares.
                    sql = sql & "                                     cmd.Parameters.Add(""@ScopeID"", SqlDbType.Int).Direction = ParameterDirection.Output"
                End If
                sql = sql & "                   " & vbCrLf
                sql = sql & "                   cmd.ExecuteNonQuery() " & vbCrLf
                ' In the generated code, ScopeID becomes 0 when the procedure leaves @ScopeID as
                ' DBNull, and becomes the returned identity otherwise.
                sql = sql & "                   If IsDBNull(cmd.Parameters(""@ScopeID"").Value) = True Then " & vbCrLf
                sql = sql & "                      ScopeID = 0 " & vbCrLf
                sql = sql & "                   Else " & vbCrLf
                sql = sql & "                      ScopeID = cmd.Parameters(""@ScopeID"").Value " & vbCrLf
                sql = sql & "                   End If " & vbCrLf
                sql = sql & "                   End Sub" & vbCrLf
                sql = sql & "                   " & vbCrLf
                sql = sql & "                   " & vbCrLf
            Next
            sql = sql & "                   " & vbCrLf
            sql = sql & "                   " & vbCrLf
            sql = sql & "         End Class" & vbCrLf
            sql = sql & " End Namespace "
        End If
        txtDisplay.Text = sql
    End Sub
    ''' <summary>
    ''' Same naming rule as rdoSave, with the suffix "_Update".
    ''' </summary>
    Private Sub rdoUpdate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoUpdate.CheckedChanged
        If rdoUpdate.Checked = True Then
            If txtTableName.Text <> "" Then
                txtProcName.Text = txtTableName.Text & "_Update"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same naming rule, with the suffix "_Delete".
    ''' </summary>
    Private Sub rdoDelete_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoDelete.CheckedChanged
        If rdoDelete.Checked = True Then
            If txtTableName.Text <> "" Then
                txtProcName.Text = txtTableName.Text & "_Delete"
            End If
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Focus comes first so that the selection is visible and ready to copy.
        txtDisplay.Focus()
        txtDisplay.SelectAll()
    End Sub
    Private Sub txtTableName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTableName.KeyPress
        ' Each key pressed in the table name box opens the table list dialog and passes it the
        ' typed character. The table name it returns then replaces the box's text.
        With frmLOV_DB_Tables
            .propKeystrock = e.KeyChar
            .ShowDialog()
            txtTableName.Text = .propTableName
            e.KeyChar = ""
        End With
    End Sub

    Private Sub txtDisplay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDisplay.KeyDown
        ' UCase turns both sides into text, so the test is true for the A key code (65). There is
        ' no modifier check, so A alone selects everything and T alone copies the selection.
        If UCase(e.KeyCode()) = UCase(65) Then
            txtDisplay.SelectAll()
        ElseIf e.KeyCode = Keys.T Then
            txtDisplay.Copy()
        End If
    End Sub

    Private Sub InsertUpdate()

        For i = 0 To ds.Tables(0).Rows.Count - 1
            If comman_cls_obj.dsvalue(ds, i, "IsIdentity", 0) = 1 Then
                m_PrimaryKey = comman_cls_obj.dsvalue(ds, i, "COLUMN_NAME", 0)
                Exit For
            End If
        Next
        sql = "Create Proc " & txtProcName.Text & vbCrLf & "(" & vbCrLf
        For i = 0 To ds.Tables(0).Rows.Count - 1
            sql = sql & "@" & ds.Tables(0).Rows(i)("COLUMN_NAME") & " " & Trim(ds.Tables(0).Rows(i)("TYPE_NAME").ToString.Replace("identity", ""))
            If ds.Tables(0).Rows(i)("TYPE_NAME") = "varchar" Then
                sql = sql & "(" & ds.Tables(0).Rows(i)("PRECISION") & ")"
            ElseIf ds.Tables(0).Rows(i)("TYPE_NAME") = "decimal" Then
                sql = sql & "(" & ds.Tables(0).Rows(i)("NUMERIC_PRECISION") & "," & ds.Tables(0).Rows(i)("SCALE") & ")"
            ElseIf ds.Tables(0).Rows(i)("TYPE_NAME") = "numeric" Then
                sql = sql & "(" & ds.Tables(0).Rows(i)("NUMERIC_PRECISION") & "," & ds.Tables(0).Rows(i)("SCALE") & ")"
            ElseIf ds.Tables(0).Rows(i)("TYPE_NAME") = "money" Then
                sql = sql & "(" & ds.Tables(0).Rows(i)("NUMERIC_PRECISION") & "," & ds.Tables(0).Rows(i)("SCALE") & ")"
            End If
            If i < ds.Tables(0).Rows.Count - 1 Then
                sql = sql & "," & vbCrLf
            Else
                ' After the last column, the output parameter is appended instead of closing the
                ' list.
                sql = sql & "," & vbCrLf & "@ScopeID Int Out " & vbCrLf
            End If
        Next
        sql = sql & ")" & vbCrLf
        sql = sql & "AS" & vbCrLf
        sql = sql & vbTab & "begin" & vbCrLf
        ' This test assumes m_PrimaryKey names a numeric identity column that is also row 0, the
        ' one column the UPDATE and INSERT lists leave out.
        sql = sql & vbTab & vbTab & "if (@" & m_PrimaryKey & "> 0 ) begin" & vbCrLf

        sql = sql & vbTab & vbTab & vbTab & "UPDATE " & txtTableName.Text & " SET" & vbCrLf
        For i = 1 To ds.Tables(0).Rows.Count - 1
            sql = sql & vbTab & vbTab & vbTab & vbTab & "" & ds.Tables(0).Rows(i)("COLUMN_NAME") & " = @" & ds.Tables(0).Rows(i)("COLUMN_NAME")
            If i < ds.Tables(0).Rows.Count - 1 Then
                sql = sql & "," & vbCrLf
            Else
                sql = sql & vbCrLf
            End If
        Next
        sql = sql & vbTab & vbTab & vbTab & "WHERE " & m_PrimaryKey & " = @" & m_PrimaryKey & vbCrLf
        sql = sql & vbTab & "end" & vbCrLf
        sql = sql & vbTab & vbTab & "else begin" & vbCrLf
        sql = sql & vbTab & vbTab & vbTab & "INSERT INTO " & txtTableName.Text & "(" & vbCrLf
        For i = 1 To ds.Tables(0).Rows.Count - 1
            sql = sql & vbTab & vbTab & vbTab & vbTab & "" & ds.Tables(0).Rows(i)("COLUMN_NAME")
            If i < ds.Tables(0).Rows.Count - 1 Then
                sql = sql & "," & vbCrLf
            Else
                ' No line break is added after the last column, so the closing parenthesis on the
                ' next line stays on the same line as the last column name.
                sql = sql & ""
            End If
        Next
        sql = sql & ")" & vbCrLf
        sql = sql & vbTab & vbTab & vbTab & "Values (" & vbCrLf
        For i = 1 To ds.Tables(0).Rows.Count - 1
            sql = sql & vbTab & vbTab & vbTab & vbTab & "@" & ds.Tables(0).Rows(i)("COLUMN_NAME")
            If i < ds.Tables(0).Rows.Count - 1 Then
                sql = sql & "," & vbCrLf
            Else
                sql = sql & ""
            End If
        Next
        sql = sql & ")" & vbCrLf
        sql = sql & vbTab & vbTab & "end" & vbCrLf
        ' This runs after either branch, so @ScopeID holds the new identity after an insert.
        sql = sql & vbTab & vbTab & " SET @ScopeID =SCOPE_IDENTITY()" & vbCrLf
        sql = sql & vbTab & vbTab & " RETURN @ScopeID " & vbCrLf
        sql = sql & vbTab & "end" & vbCrLf

        txtDisplay.Text = sql

        ds.Dispose()
    End Sub
    Private Sub rdoInsertUpdate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoInsertUpdate.CheckedChanged
        If rdoInsertUpdate.Checked = True Then
            If txtTableName.Text <> "" Then
                txtProcName.Text = txtTableName.Text & "_InsertUpdate"
            End If
        End If
    End Sub

    Private Sub rdoDrop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoDrop.CheckedChanged
        ' Selecting this radio button at once runs DROP PROC for the name in txtProcName. Any
        ' error, such as a missing procedure or a closed connection, is caught and ignored, so a
        ' failed drop shows no message.
        If rdoDrop.Checked = True Then
            Try
                Dim cmd As New SqlCommand
                cmd = New SqlCommand
                cmd.CommandText = "Drop Proc " & txtProcName.Text
                cmd.Connection = conn
                cmd.ExecuteNonQuery()
                MsgBox("Proc Droped")
            Catch ex As Exception

            End Try
        End If
    End Sub
End Class
