Public Class LovDBFields

    ' Flag to identify whether to allow multiple selections at Report
    Dim MultipleSelection As Boolean

    'Tablename for current lovdbfield
    Dim TableName As String

    Private mText As String
    Private mTag As String

#Region "Events"

    Public Event GAL_Validated()

    ''' <summary>
    ''' Passes the text box's Validated event on to the host as GAL_Validated.
    ''' </summary>
    Public Sub txtDBFields_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDBFields.Validated
        RaiseEvent GAL_Validated()
    End Sub

#End Region

#Region "Properties"

    ' Get/Set Text from the LovDBField datafield
    Public Property GAL_Text() As String
        Get
            Return mText
        End Get
        Set(ByVal Value As String)
            mText = Value
            ' Setting the box raises TextChanged, so a blank or whitespace value resets mText to
            ' "" and clears the key too.
            txtDBFields.Text = Value
        End Set
    End Property

    ' GAL_ClearData clears the value of text
    Public Sub GAL_ClearData()
        mText = ""
        mTag = ""
        txtDBFields.Text = ""
        txtDBFields.Tag = ""
    End Sub

    ' Get/Set Tag from the LovDBField datafield
    Public Property GAL_Tag() As String
        Get
            Return mTag
        End Get
        Set(ByVal Value As String)
            mTag = Value
            txtDBFields.Tag = Value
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

    '**************************************************************************************************************
    ' @Procedure Name	:	GAL_TableName
    ' @DESCRIPTION		:	Get/Set for Tablename
    ' @Created   Date	:	 10/12/2010 7:14:43 PM
    ' @Modified
    ' @Parameters	Name		Data Type	Default Value	Description
    '		Input Parameters
    '		Output Parameters	Return
    '**************************************************************************************************************
    Public Property GAL_TableName() As String
        Get
            Return TableName
        End Get
        Set(ByVal Value As String)
            ' This is handed as is to the field lookup, so set it before the user types or clicks
            ' the search button.
            TableName = Value
        End Set
    End Property

#End Region

    ' an implementation for keypress event
    Private Sub txtDBFields_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDBFields.KeyPress

        ' Enter passes through; any other key opens the lookup with that character as its start
        ' and is then swallowed, so typing never edits the box directly.
        If Asc(e.KeyChar) <> 13 Then
            Call SendDataFunction(GAL_MultipleSelection, e.KeyChar)
            e.KeyChar = Chr(0)
        End If

    End Sub

    ' an implementation for textchanged event
    Private Sub txtDBFields_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDBFields.TextChanged

        ' Whitespace-only text counts as empty, so a cleared box never keeps an old key.
        If Trim(txtDBFields.Text) = "" Then
            txtDBFields.Tag = ""
            mText = ""
            mTag = ""
        End If

    End Sub

    ' an implementation for Click event
    Private Sub btnElps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnElps.Click

        ' Chr(0) means no typed character to start the lookup with.
        Call SendDataFunction(GAL_MultipleSelection, Chr(0))

    End Sub

    ' Load Lov forms
    Private Sub SendDataFunction(ByVal MultiSelection As Boolean, ByVal xkc As Char)

        ' Callers pass GAL_MultipleSelection, which picks between the MULTIPLE and SINGLES lookup
        ' modes.
        If MultiSelection Then
            comman_cls_obj.GALLovDBFields(frmLOV_DB_Fields.enmLovType.MULTIPLE, txtDBFields, GAL_TableName, xkc)
        Else
            comman_cls_obj.GALLovDBFields(frmLOV_DB_Fields.enmLovType.SINGLES, txtDBFields, GAL_TableName, xkc)
        End If
        ' The lookup writes its choice into the text box, so the stored text and key are read back
        ' from it afterwards.
        mText = txtDBFields.Text
        mTag = txtDBFields.Tag

    End Sub

End Class
