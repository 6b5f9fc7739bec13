' Mirrors txtName's text and tag in mText and mTag behind the GAL_ properties. Typed characters
' other than Enter reach SendDataFunction, and so do btnElps clicks, which pass Chr(0) as the
' character. It calls comman_cls_obj.GALLovHostel with txtName in MULTIPLE or SINGLES mode, chosen
' by GAL_MultipleSelection, and then reloads the fields from txtName.
Imports ReturnManagement.frmLOV_Hostel

Public Class LovHostel
    Dim MultipleSelection As Boolean
    Private mText As String
    Private mTag As String

    Public Property GAL_Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
            Me.txtName.Text = value
        End Set
    End Property

    Public Sub GAL_ClearData()
        mText = ""
        mTag = ""
        Me.txtName.Text = ""
        Me.txtName.Tag = ""
    End Sub

    Public Property GAL_Tag() As String
        Get
            Return mTag
        End Get
        Set(ByVal value As String)
            mTag = value
            Me.txtName.Tag = value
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
        If Asc(e.KeyChar) <> Keys.Enter Then
            SendDataFunction(GAL_MultipleSelection, e.KeyChar)
            ' Setting KeyChar to Chr(0) cancels the key, so txtName does not insert the character
            ' itself; it is only passed to GALLovHostel.
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtAccounts_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        ' Trim makes whitespace-only text count as empty, which also drops the tag and the cached
        ' values.
        If Trim(Me.txtName.Text) = "" Then
            Me.txtName.Tag = ""
            mText = ""
            mTag = ""
        End If
    End Sub

    Private Sub btnElps_Click(sender As Object, e As EventArgs) Handles btnElps.Click
        SendDataFunction(GAL_MultipleSelection, Chr(0))
    End Sub

    Private Sub SendDataFunction(ByVal MultiSelection As Boolean, xkc As Char)
        If GAL_MultipleSelection = True Then
            comman_cls_obj.GALLovHostel(enmLovType.MULTIPLE, txtName, xkc)
        Else
            comman_cls_obj.GALLovHostel(enmLovType.SINGLES, txtName, xkc)
        End If
        ' Taken after GALLovHostel returns, so GAL_Text and GAL_Tag report whatever it left in
        ' txtName.
        mText = Me.txtName.Text
        mTag = CType(Me.txtName.Tag, String)

    End Sub
End Class
