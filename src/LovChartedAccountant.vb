''' <summary>
''' Gives a text box and ellipsis button a list lookup for chartered accountants, keeping the box's
''' Text and Tag mirrored in two private fields. Keys other than Enter and button clicks both go
''' through SendDataFunction, which calls LovChartedAccountant with the box, the key and a single or
''' multiple mode, then refreshes the fields from the box.
''' </summary>
Public Class LovChartedAccountant
    Private MultipleSelection As Boolean
    Private mText As String
    Private mTag As String

    Public Property GAL_Text() As String
        Get
            GAL_Text = mText
        End Get
        Set(ByVal Value As String)
            mText = Value
            ' The box is updated with the field so a value set from code shows at once.
            txtAgentName.Text = Value
        End Set
    End Property

    Public Sub GAL_ClearData()
        mText = ""
        mTag = ""
        txtAgentName.Text = ""
        txtAgentName.Tag = ""
    End Sub

    Public Property GAL_Tag() As String
        Get
            GAL_Tag = mTag
        End Get
        Set(ByVal Value As String)
            mTag = Value
            txtAgentName.Tag = Value
        End Set
    End Property

    Public Property GAL_MultipleSelection() As Boolean
        Get
            GAL_MultipleSelection = MultipleSelection
        End Get
        Set(ByVal Value As Boolean)
            MultipleSelection = Value
        End Set
    End Property

    Private Sub txtAccounts_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAgentName.KeyPress
        ' Asc 13 is Enter and is left alone; other keys start the lookup, and setting KeyChar to
        ' ChrW(0) keeps the key out of the box.
        If Asc(e.KeyChar) <> 13 Then
            SendDataFunction(Me.GAL_MultipleSelection, e.KeyChar)
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtAccounts_TextChanged(sender As Object, e As EventArgs) Handles txtAgentName.TextChanged
        If Trim(txtAgentName.Text) = "" Then
            txtAgentName.Tag = ""
            mText = ""
            mTag = ""
        End If
    End Sub

    Private Sub btnElps_Click(sender As Object, e As EventArgs) Handles btnElps.Click
        ' ChrW(0) here means no typed character is sent to the lookup.
        SendDataFunction(Me.GAL_MultipleSelection, ChrW(0))
    End Sub

    Private Sub SendDataFunction(MultiSelection As Boolean, xkc As Char)

        If (Me.GAL_MultipleSelection) Then

            Call Connection.comman_cls_obj.LovChartedAccountant(frmLOV_ChartedAccountant.enmLovType.MULTIPLE, txtAgentName, xkc)
        Else

            Call Connection.comman_cls_obj.LovChartedAccountant(frmLOV_ChartedAccountant.enmLovType.SINGLES, txtAgentName, xkc)

        End If
        ' Copied after the lookup so later GAL_Text and GAL_Tag reads match the box.
        mText = txtAgentName.Text
        mTag = txtAgentName.Tag
    End Sub

End Class
