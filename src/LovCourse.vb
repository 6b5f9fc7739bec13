Public Class LovCourse

    ' Flag to identify whether to allow multiple selections at Report
    Dim MultipleSelection As Boolean

    Private mText As String
    Private mTag As String

#Region "Properties"

    ' Get/Set Text from the LovCourse datafield
    Public Property GAL_Text() As String
        Get
            Return mText
        End Get
        Set(ByVal Value As String)
            mText = Value
            ' Setting the box raises TextChanged, so a blank or whitespace value resets mText to
            ' "" and clears the key too.
            txtName.Text = Value
        End Set
    End Property

    Public Sub GAL_ClearData()
        mText = ""
        mTag = ""
        txtName.Text = ""
        txtName.Tag = ""

    End Sub

    ' Get/Set Tag from the LovCourse datafield
    Public Property GAL_Tag() As String
        Get
            Return mTag
        End Get
        Set(ByVal Value As String)
            mTag = Value
            txtName.Tag = Value
        End Set
    End Property

    '**************************************************************************************************************
    ' @Procedure Name	:	GAL_MultipleSelection
    ' @DESCRIPTION		:	 Get/Set for MultipleSelection flag 
    ' @Created   Date	:	 10/12/2010 7:14:10 PM
    ' @Modified
    ' @Parameters	Name		Data Type	Default Value	Description
    '		Input Parameters
    '		Output Parameters	Return
    '**************************************************************************************************************
    Public Property GAL_MultipleSelection() As Boolean
        Get
            Return MultipleSelection
        End Get
        Set(ByVal Value As Boolean)

            MultipleSelection = Value
        End Set
    End Property


#End Region

    ' an implementation for keypress event
    Private Sub txtAccounts_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress

        ' Enter passes through; any other key opens the lookup with that character as its start
        ' and is then swallowed, so typing never edits the box directly.
        If Asc(e.KeyChar) <> 13 Then
            Call SendDataFunction(GAL_MultipleSelection, e.KeyChar)
            e.KeyChar = Chr(0)
        End If

    End Sub

    
    Private Sub txtAccounts_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged


        ' Whitespace-only text counts as empty, so a cleared box never keeps an old key.
        If Trim(txtName.Text) = "" Then
            txtName.Tag = ""
            mText = ""
            mTag = ""
        End If

    End Sub

    
    Private Sub btnElps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnElps.Click

        ' Chr(0) means no typed character to start the lookup with.
        Call SendDataFunction(GAL_MultipleSelection, Chr(0))

    End Sub

    ' Load Lov forms
    Private Sub SendDataFunction(ByVal MultiSelection As Boolean, ByVal xkc As Char)
        If GAL_MultipleSelection Then
            comman_cls_obj.GALLovCourse(frmLOV_Course.enmLovType.MULTIPLE, txtName, xkc)
        Else
            comman_cls_obj.GALLovCourse(frmLOV_Course.enmLovType.SINGLES, txtName, xkc)
        End If
        ' The lookup writes its choice into the text box, so the stored text and key are read back
        ' from it afterwards.
        mText = txtName.Text
        mTag = txtName.Tag
    End Sub

End Class
