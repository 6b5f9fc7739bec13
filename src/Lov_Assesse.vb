''' <summary>
''' Wraps a name textbox and an ellipsis button as a picker with cached Text and Tag values. Any key
''' except Enter, or a button click, calls the shared LovAssesse lookup with the textbox and the
''' key, in single or multiple mode. The caches are then refreshed from the box and a Tab keystroke
''' is sent. Emptying the box, including to only spaces, resets the Tag and the caches.
''' </summary>
Public Class Lov_Assesse
    Dim MultipleSelection As Boolean  'This is used to store the property
    Dim mText As String
    Dim mTag As String

    Public Property GAL_Text() As String  'Textbox Text Property
        Get
            ' The cached copy is kept in step by the setter, the lookup path and the blank-text
            ' handler.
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
    Public Property GAL_Tag() As String  'Textbox Tag Property
        Get
            Return mTag
        End Get
        Set(ByVal value As String)
            mTag = value
            Me.txtAgentName.Tag = value
        End Set
    End Property
    Public Property GAL_MultipleSelection() As Boolean  'ListView MultipleSelectionAllowed?
        Get
            Return MultipleSelection
        End Get
        Set(ByVal value As Boolean)
            MultipleSelection = value
        End Set
    End Property
    Private Sub txtAccounts_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAgentName.KeyPress
        ' Character 13 (Enter) skips the lookup. Every other key is forwarded and then swallowed
        ' by setting it to Chr(0).
        If Asc(e.KeyChar) <> 13 Then
            SendDataFunction(GAL_MultipleSelection, e.KeyChar)
            e.KeyChar = Chr(0)
        End If
    End Sub
    Private Sub txtAccounts_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentName.TextChanged
        ' Clearing on blank text stops a stale Tag from outliving the text it belonged to.
        If Trim(Me.txtAgentName.Text) = "" Then
            Me.txtAgentName.Tag = ""
            mText = ""
            mTag = ""
        End If
    End Sub
    Private Sub btnElps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElps.Click
        SendDataFunction(GAL_MultipleSelection, Chr(0))
    End Sub
    Private Sub SendDataFunction(ByVal MultiSelection As Boolean, ByVal xkc As Char)
        ' True picks MULTIPLE and False picks SINGLES.
        If GAL_MultipleSelection Then
            comman_cls_obj.LovAssesse(frmLOV_Assesse.enmLovType.MULTIPLE, Me.txtAgentName, xkc)
        Else
            comman_cls_obj.LovAssesse(frmLOV_Assesse.enmLovType.SINGLES, Me.txtAgentName, xkc)
        End If
        ' Caches are refreshed before focus moves so the properties reflect the lookup's result.
        mText = Me.txtAgentName.Text
        mTag = Me.txtAgentName.Tag
        ' Sends Tab to move focus on from the box once the lookup returns.
        SendKeys.Send("{tab}")
    End Sub
End Class
