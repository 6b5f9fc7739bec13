''' <summary>
''' Wraps a transport name text box and ellipsis button as a lookup control. Non-Enter keys and
''' button clicks hand the box to comman_cls_obj.GALLovTransport in single or multiple mode, then
''' cache the resulting text and tag. Blanking the box clears the cache.
''' </summary>
Public Class LovTransport
    Private MultipleSelection As Boolean
    Private mText As String
    Private mTag As String

    Public Property GAL_Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
            txtName.Text = value
        End Set
    End Property

    Sub GAL_ClearData()
        mText = ""
        mTag = ""
        txtName.Text = ""
        txtName.Tag = ""
    End Sub

    Public Property GAL_Tag() As String
        Get
            Return mTag
        End Get
        Set(ByVal value As String)
            mTag = value
            txtName.Tag = value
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


    Private Sub txtAccounts_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtName.KeyPress
        ' Any key but Enter seeds the lookup and is then swallowed, so text arrives only through
        ' the lookup.
        If Asc(e.KeyChar) = Keys.Enter Then Exit Sub
        SendDataFunction(GAL_MultipleSelection, e.KeyChar)
        e.KeyChar = ChrW(0)
    End Sub
    

    Private Sub txtAccounts_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        ' Only a blank box resets the tag; other edits keep the last looked-up tag.
        If Trim(txtName.Text) = "" Then
            txtName.Tag = ""
            mText = ""
            mTag = ""
        End If
    End Sub

    Private Sub btnElps_Click(sender As Object, e As EventArgs) Handles btnElps.Click
        SendDataFunction(GAL_MultipleSelection, ChrW(0))
    End Sub

    Private Sub SendDataFunction(ByVal MultiSelection As Boolean, ByVal xkc As Char)

        ' The mode comes from GAL_MultipleSelection, and no country filter is passed here.
        If GAL_MultipleSelection = True Then
            comman_cls_obj.GALLovTransport(frmLOV_Transport.enmLovType.MULTIPLE, txtName, xkc)
        Else
            comman_cls_obj.GALLovTransport(frmLOV_Transport.enmLovType.SINGLES, txtName, xkc)
        End If

        ' The cached values are read back from the box after the lookup returns.
        mText = txtName.Text
        mTag = txtName.Tag
    End Sub
End Class
