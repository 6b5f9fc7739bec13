''' <summary>
''' A picker control in which typing in txtAgentName or clicking btnElps hands the box to
''' comman_cls_obj.LovAdvovate in single or multiple mode, as GAL_MultipleSelection sets. Afterwards
''' the box's Text and Tag are cached in mText and mTag. GAL_Text and GAL_Tag write through to the
''' box, and blanking the box discards the cached pair.
''' </summary>
Public Class LovAdvocate

    Private MultipleSelection As Boolean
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
        mText = "" : mTag = "" : txtAgentName.Text = "" : txtAgentName.Tag = ""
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
    Private Sub txtAccounts_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAgentName.KeyPress
        ' Enter is let through untouched, so it never opens the lookup.
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then Exit Sub

        SendDataFunction(GAL_MultipleSelection, e.KeyChar)
        ' The key goes to the lookup first and is then blanked, so it is not typed into the box
        ' directly.
        e.KeyChar = ""
    End Sub
    Private Sub txtAccounts_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentName.TextChanged
        ' Whitespace-only text counts as empty, so the tag is dropped and no old key stays with a
        ' blank name.
        If Trim(txtAgentName.Text) = "" Then txtAgentName.Tag = "" : mText = "" : mTag = ""
    End Sub
    Private Sub btnElps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElps.Click
        SendDataFunction(GAL_MultipleSelection, Nothing)
    End Sub
    Private Sub SendDataFunction(ByVal MultiSelection As Boolean, ByVal xkc As Char)
        If GAL_MultipleSelection = True Then
            comman_cls_obj.LovAdvovate(frmLOV_Advovates.enmLovType.MULTIPLE, txtAgentName, xkc)
        Else
            comman_cls_obj.LovAdvovate(frmLOV_Advovates.enmLovType.SINGLES, txtAgentName, xkc)
        End If

        ' These are read back after the call, so the properties report whatever the lookup left in
        ' the box.
        mText = txtAgentName.Text
        mTag = txtAgentName.Tag

    End Sub

End Class
