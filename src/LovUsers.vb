''' <summary>
''' A user-lookup control built around txtUserName and btnElps. Each keystroke other than Enter, and
''' each button click, passes the textbox to Connection.comman_cls_obj.GALlovUsers. Afterwards,
''' whatever Text and Tag that call left in the box are cached in mText and mTag and exposed through
''' GAL_Text and GAL_Tag. Setting those properties writes both the cache and the textbox.
''' </summary>
Public Class LovUsers
    Private vUserName As String
    Private mText As String
    Private mTag As String

    Public Event GAL_Validated()
    Public Sub txtUserName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserName.Validated
        RaiseEvent GAL_Validated()
    End Sub


    Public Property GAL_Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
            txtUserName.Text = value
        End Set
    End Property

    Sub GAL_ClearData()
        mText = ""
        mTag = ""
        txtUserName.Text = ""
        txtUserName.Tag = ""
    End Sub

    Public Property GAL_Tag() As String
        Get
            Return mTag
        End Get
        Set(ByVal value As String)
            mTag = value
            txtUserName.Tag = value
        End Set
    End Property

    Public Property GAL_UserName() As String
        Get
            Return vUserName
        End Get
        Set(ByVal value As String)
            vUserName = value
        End Set
    End Property

    Private Sub txtUserName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUserName.KeyPress
        ' Enter (code 13) is left alone. Any other key is forwarded, and then KeyChar is
        ' overwritten, so the box's content comes from GALlovUsers rather than from the typed
        ' character.
        If Asc(e.KeyChar) <> 13 Then
            Call SendDataFunction(e.KeyChar)
            e.KeyChar = ""
        End If
    End Sub


    Private Sub txtUserName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserName.TextChanged
        ' Whitespace-only text counts as empty, so the stale Tag and cache are dropped.
        ' GAL_UserName is not reset here.
        If Trim(txtUserName.Text) = "" Then
            txtUserName.Tag = ""
            mText = ""
            mTag = ""
        End If
    End Sub

    Private Sub btnElps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElps.Click
        ' Unlike KeyPress, this passes no typed character to the lookup.
        Call SendDataFunction("")
    End Sub

    Private Sub SendDataFunction(ByVal xkc As Char)
        Call Connection.comman_cls_obj.GALlovUsers(txtUserName, xkc)
        ' Re-reads the textbox because GALlovUsers receives the control itself and may have
        ' changed its Text and Tag.
        mText = txtUserName.Text
        mTag = txtUserName.Tag
    End Sub

End Class
