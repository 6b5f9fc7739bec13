''' <summary>
''' Turns a name text box plus an ellipsis button into a class-master lookup field, passing
''' keystrokes other than Enter, and button clicks, to GALLovClassMaster with the box and the
''' selection mode. After each lookup the box's Text and Tag are cached in mText and mTag and
''' returned by GAL_Text and GAL_Tag. The setters write both the cache and the box, and emptying the
''' box resets them.
''' </summary>
Public Class LovClassMaster

    Private MultipleSelection As Boolean
    Private mText As String
    Private mTag As String

    Public Property GAL_Text() As String
        Get
            Return mText
        End Get
        Set(value As String)
            mText = value
            txtName.Text = value
        End Set
    End Property
    Public Sub GAL_ClearData()
        mText = ""
        mTag = ""
        txtName.Text = ""
        txtName.Tag = ""
    End Sub
    Public Property GAL_Tag() As String
        Get
            Return mTag
        End Get
        Set(value As String)
            mTag = value
            txtName.Tag = value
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

    Private Sub txtAccounts_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        ' Enter passes through. Other characters go to the lookup as its starting key and are
        ' swallowed by replacing them with the null character.
        If Not (Asc(e.KeyChar) = Keys.Enter) Then
            SendDataFunction(GAL_MultipleSelection, e.KeyChar)
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtAccounts_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        If Trim(txtName.Text) = "" Then
            txtName.Tag = ""
            mText = ""
            mTag = ""
        End If
    End Sub

    Private Sub btnElps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElps.Click
        SendDataFunction(GAL_MultipleSelection, Nothing)
    End Sub

    Private Sub SendDataFunction(ByVal MultiSelection As Boolean, ByVal xkc As Char)
        ' The mode is taken from GAL_MultipleSelection, not from the MultiSelection argument.
        If GAL_MultipleSelection Then
            Connection.comman_cls_obj.GALLovClassMaster(frmLOV_ClassMaster.enmLovType.MULTIPLE, txtName, xkc)
        Else
            Connection.comman_cls_obj.GALLovClassMaster(frmLOV_ClassMaster.enmLovType.SINGLES, txtName, xkc)
        End If
        ' Reads back whatever the lookup left in the box, so the cached values match what is
        ' shown.
        mText = txtName.Text
        mTag = txtName.Tag
    End Sub
End Class
