''' <summary>
''' Acts as an employee picker built from a text box and an ellipsis button. Any keystroke other
''' than Enter, or a button click, passes the text box, the key and GAL_DepartmentIDs to
''' comman_cls_obj.GALLovEmployee, in MULTIPLE or SINGLES mode depending on GAL_MultipleSelection.
''' It then copies the box's Text and Tag into mText and mTag. Blanking the box resets the tag and
''' both cached values.
''' </summary>
Public Class LovEmployee
    Private MultipleSelection As Boolean
    Private mText As String
    Private mTag As String
    Private mDepartmentIDs As String

    Public Property GAL_Text() As String
        Get
            Return mText
        End Get
        Set(value As String)
            mText = value
            txtEmployeeName.Text = value
        End Set
    End Property
    Sub GAL_ClearData()
        mText = ""
        mTag = ""
        txtEmployeeName.Text = ""
        txtEmployeeName.Tag = ""
    End Sub
    Public Property GAL_Tag() As String
        Get
            Return mTag
        End Get
        Set(value As String)
            mTag = value
            txtEmployeeName.Tag = value
        End Set
    End Property
    Public Property GAL_DepartmentIDs() As String
        Get
            Return mDepartmentIDs
        End Get
        Set(value As String)
            mDepartmentIDs = value
        End Set
    End Property
    Public Property GAL_MultipleSelection() As Boolean
        Get
            Return MultipleSelection
        End Get
        Set(value As Boolean)
            MultipleSelection = value
        End Set
    End Property

    Private Sub txtAccounts_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmployeeName.KeyPress
        ' Enter (code 13) passes through untouched. Every other key goes to the lookup and is then
        ' replaced with Chr(0), so the typed character never lands in the box itself.
        If Asc(e.KeyChar) = 13 Then
        Else
            SendDataFunction(GAL_MultipleSelection, e.KeyChar)
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtAccounts_TextChanged(sender As Object, e As System.EventArgs) Handles txtEmployeeName.TextChanged
        ' Trim makes a box holding only spaces count as empty, so it also drops the selected tag.
        If Trim(txtEmployeeName.Text) = "" Then
            txtEmployeeName.Tag = ""
            mText = ""
            mTag = ""
        End If
    End Sub

    Private Sub btnElps_Click(sender As Object, e As System.EventArgs) Handles btnElps.Click
        SendDataFunction(GAL_MultipleSelection, Chr(0))
    End Sub
    Private Sub SendDataFunction(ByVal MultiSelection As Boolean, ByVal xkc As Char)
        If GAL_MultipleSelection Then
            comman_cls_obj.GALLovEmployee(frmLOV_Agents.enmLovType.MULTIPLE, txtEmployeeName, xkc, GAL_DepartmentIDs)
        Else
            comman_cls_obj.GALLovEmployee(frmLOV_Agents.enmLovType.SINGLES, txtEmployeeName, xkc, GAL_DepartmentIDs)
        End If

        ' These values are read back only after the lookup returns, because the GAL_Text and
        ' GAL_Tag getters return these fields, not the box.
        mText = txtEmployeeName.Text
        mTag = txtEmployeeName.Tag
    End Sub
End Class
