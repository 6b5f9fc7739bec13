''' <summary>
''' Acts as a form-name picker. Any keystroke other than Enter, or a click on the ellipsis button,
''' calls comman_cls_obj.GALLovGalMenus with the text box and key, then caches the box's Text and
''' Tag in mText and mTag. Blanking the box clears the tag and the cache, and the box's Validated
''' event is re-raised as GAL_Validated.
''' </summary>
Public Class LovGalMenus

    Private mText As String
    Private mTag As String

    Public Event GAL_Validated()
    ''' <summary>
    ''' Forwards the inner box's Validated event so the containing form can react after the user
    ''' leaves the field.
    ''' </summary>
    Public Sub txtDBTables_Validated(sender As Object, e As System.EventArgs) Handles txtFormName.Validated
        RaiseEvent GAL_Validated()
    End Sub


    Public Property GAL_Text() As String
        Get
            Return mText
        End Get
        Set(value As String)
            mText = value
            txtFormName.Text = value
        End Set
    End Property
    Sub GAL_ClearData()
        mText = ""
        mTag = ""
        txtFormName.Text = ""
        txtFormName.Tag = ""
    End Sub
    Public Property GAL_Tag() As String
        Get
            Return mTag
        End Get
        Set(value As String)
            mTag = value
            txtFormName.Tag = value
        End Set
    End Property
    Private Sub txtFormName_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFormName.KeyPress

        ' Enter passes through; any other key goes to the lookup and is swallowed with Chr(0) so
        ' it is never typed.
        If Asc(e.KeyChar) = 13 Then
        Else
            SendDataFunction(e.KeyChar)
            e.KeyChar = Chr(0)
        End If
    End Sub
    Private Sub txtFormName_TextChanged(sender As Object, e As System.EventArgs) Handles txtFormName.TextChanged
        If Trim(txtFormName.Text) = "" Then
            txtFormName.Tag = ""
            mText = ""
            mTag = ""

        End If
    End Sub

    Private Sub btnElps_Click(sender As Object, e As System.EventArgs) Handles btnElps.Click
        SendDataFunction(Chr(0))
    End Sub
    Private Sub SendDataFunction(ByVal xkc As Char)
        comman_cls_obj.GALLovGalMenus(txtFormName, xkc)
        ' The cache is read after the lookup so the getters reflect what it wrote into the box.
        mText = txtFormName.Text
        mTag = txtFormName.Tag
    End Sub
End Class
