' Keeps a text and a tag for txtAgentName, mirrored in mText and mTag. Keystrokes other than Enter
' and clicks on btnElps go through SendDataFunction. It passes the text box and the character to
' comman_cls_obj.GALLovGroup, in multiple or single mode according to GAL_MultipleSelection. It
' then copies the box's resulting Text and Tag back into the fields.
Imports ReturnManagement.frmLOV_Groups

Public Class LovGroup
    Dim MultipleSelection As Boolean
    Private mText As String
    Private mTag As String

    Public Property GAL_Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
            Me.txtAgentName.Text = value
        End Set
    End Property

    Public Sub GAL_ClearData()
        mText = ""
        mTag = ""
        Me.txtAgentName.Text = ""
        Me.txtAgentName.Tag = ""
    End Sub

    Public Property GAL_Tag() As String
        Get
            Return mTag
        End Get
        Set(ByVal value As String)
            mTag = value
            Me.txtAgentName.Tag = value
        End Set
    End Property

    Public Property GAL_MultipleSelection() As Boolean
        Get
            Return MultipleSelection
        End Get
        Set(ByVal value As Boolean)
            MultipleSelection = value
        End Set
    End Property

    Private Sub txtAccounts_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAgentName.KeyPress
        ' Enter keeps its default handling. Any other character goes to SendDataFunction and is
        ' then cancelled by setting it to Chr(0), so the box never types it itself.
        If Asc(e.KeyChar) <> Keys.Enter Then
            SendDataFunction(GAL_MultipleSelection, e.KeyChar)
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtAccounts_TextChanged(sender As Object, e As EventArgs) Handles txtAgentName.TextChanged
        ' Blank or whitespace-only text clears the tag and both fields, so no stale tag outlives
        ' the text.
        If Trim(Me.txtAgentName.Text) = "" Then
            Me.txtAgentName.Tag = ""
            mText = ""
            mTag = ""
        End If
    End Sub

    Private Sub btnElps_Click(sender As Object, e As EventArgs) Handles btnElps.Click
        SendDataFunction(GAL_MultipleSelection, Chr(0))
    End Sub

    Private Sub SendDataFunction(ByVal MultiSelection As Boolean, xkc As Char)
        If GAL_MultipleSelection = True Then
            comman_cls_obj.GALLovGroup(enmLovType.MULTIPLE, txtAgentName, xkc)
        Else
            comman_cls_obj.GALLovGroup(enmLovType.SINGLES, txtAgentName, xkc)
        End If
        ' Refreshes the fields from the box after the call, keeping GAL_Text and GAL_Tag in step
        ' with it.
        mText = Me.txtAgentName.Text
        mTag = CType(Me.txtAgentName.Tag, String)

    End Sub
End Class
