''' <summary>
''' Turns a text box and the btnElps button into a lookup field for departments. Any key except
''' Enter, and any button click, goes through SendDataFunction to the shared GALlovDepartment
''' routine, which receives the text box. Afterwards, the box's Text and Tag are copied into mText
''' and mTag, which GAL_Text and GAL_Tag expose. Two handlers share the box's TextChanged event: one
''' clears the tag and fields when the box is blank, and the other raises GAL_TextChanged on every
''' change. GAL_MultipleSelection picks MULTIPLE or SINGLES mode, while GAL_Department only stores a
''' string.
''' </summary>
Public Class LovDepartment

#Region " DECLARATIONS & PROPERTIES OF USER CONTROL"
    Private MultipleSelection As Boolean
    ''' <summary>
    ''' Backing field for GAL_Department, stored and returned unchanged.
    ''' </summary>
    Private vDepartment As String
#End Region
#Region " TEXT"
#Region " EVENT DECLARATIONS"
    Public Event GAL_TextChanged()
#End Region
    'Procedure to display user selected text
    Dim mText As String
    'Procedure to return user selected text
    Dim mTag As String
#Region "GAL_Text Property"
    Property GAL_Text() As String
        Get
            'Property returns the code and name of the selected text.
            Return mText
        End Get
        Set(ByVal Value As String)
            mText = Value
            ' Writing the box raises TextChanged, so GAL_TextChanged fires, and a blank value also
            ' clears the tag and mTag.
            Me.txtDepartment.Text = Value
        End Set

    End Property
#End Region
#Region "GAL_ClearData Property"
    Public Sub GAL_ClearData()
        mText = ""
        mTag = ""
        ' If the box held text, clearing it fires both TextChanged handlers, so listeners receive
        ' GAL_TextChanged.
        txtDepartment.Text = ""
        txtDepartment.Tag = ""
    End Sub
#End Region
#Region "GAL_Tag Property"
    Property GAL_Tag() As String
        Get
            'Property returns the selected text.
            Return mTag
        End Get
        Set(ByVal Value As String)
            mTag = Value
            Me.txtDepartment.Tag = Value
        End Set

    End Property
#End Region
#End Region
#Region " USER CONTROL PROPERTY"
#Region "GAL_MultipleSelection Property"
    Public Property GAL_MultipleSelection() As Boolean
        Get
            Return MultipleSelection
        End Get
        Set(ByVal value As Boolean)
            MultipleSelection = value
        End Set
    End Property
#End Region
#Region "GAL_Department Property"
    Public Property GAL_Department() As String
        Get
            Return vDepartment
        End Get
        Set(ByVal value As String)
            vDepartment = value
        End Set
    End Property
#End Region

#End Region
#Region " CONTROL EVENTS"
#Region "txtDepartment_KeyPress Event"
    Private Sub txtDepartment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDepartment.KeyPress
        ' Enter passes through to the box; every other character goes to the lookup and is then
        ' replaced with Chr(0), so the typed character itself is not entered.
        If Asc(e.KeyChar) <> Keys.Enter Then
            Call SendDataFunction(GAL_MultipleSelection, e.KeyChar)
            e.KeyChar = Chr(0)
        End If
    End Sub
#End Region
#Region "txtDepartment_TextChanged Event"
    Private Sub txtDepartment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDepartment.TextChanged
        ' Only a blank or whitespace-only box resets state; any other edit keeps the old tag.
        If Not Trim(txtDepartment.Text) = "" Then Exit Sub
        txtDepartment.Tag = ""
        mText = ""
        mTag = ""
    End Sub
#End Region
#Region "btnElps_Click Event"
    Private Sub btnElps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnElps.Click
        Call SendDataFunction(GAL_MultipleSelection, Chr(0))
    End Sub
#End Region
#End Region
#Region "SendDataFunction Function"
    Private Sub SendDataFunction(ByVal MultiSelection As Boolean, ByVal xkc As Char)
        ' The text box itself is passed, and its Text and Tag are read back once the call returns.
        If MultiSelection Then
            Connection.comman_cls_obj.GALlovDepartment(frmLOV_Department.enmLovType.MULTIPLE, txtDepartment, xkc)
        Else
            Connection.comman_cls_obj.GALlovDepartment(frmLOV_Department.enmLovType.SINGLES, txtDepartment, xkc)
        End If
        mText = txtDepartment.Text
        mTag = CStr(txtDepartment.Tag)
    End Sub
#End Region

#Region "GAL_txtDepartment_TextChanged Event"
    ''' <summary>
    ''' Runs on every change to the box, including those from GAL_Text and GAL_ClearData, so
    ''' listeners see program changes as well as typing.
    ''' </summary>
    Public Sub GAL_txtDepartment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDepartment.TextChanged
        RaiseEvent GAL_TextChanged()
    End Sub
#End Region

End Class
