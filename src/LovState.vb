' Wraps a state text box and ellipsis button as a lookup control. Any key but Enter, or a button
' click, passes the box, the country filter and the key to comman_cls_obj.GALlovState in single or
' multiple mode, then caches the box's text and tag. A blank box resets the cache, and key presses
' and validation are raised again as the control's own events.
Imports System.Data.SqlClient
Public Class LovState
    Private MultipleSelection As Boolean
    Private vCountryName As String
    Private mText As String
    Private mTag As String

    Event GAL_KeyPress()
    Event GAL_Validated()

    Sub GAL_StateName_Keypress(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtState.KeyPress
        RaiseEvent GAL_KeyPress()
    End Sub

    Private Sub txtState_Validated(sender As Object, e As EventArgs) Handles txtState.Validated
        RaiseEvent GAL_Validated()
    End Sub

    Public Property GAL_Text() As String
        Get
            Return mText
        End Get
        Set(ByVal value As String)
            mText = value
            ' Setting the box also fires TextChanged, so a blank value clears the cached tag as
            ' well.
            txtState.Text = value
        End Set
    End Property

    Sub GAL_ClearData()
        mText = ""
        mTag = ""
        txtState.Text = ""
        txtState.Tag = ""
    End Sub

    Public Property GAL_Tag() As String
        Get
            Return mTag
        End Get
        Set(ByVal value As String)
            mTag = value
            txtState.Tag = value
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

    Public Property GAL_CountryName() As String
        Get
            Return vCountryName
        End Get
        Set(ByVal value As String)
            vCountryName = value
        End Set
    End Property

    Private Sub txtAccounts_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtState.KeyPress

        ' Enter (code 13) passes untouched; any other key opens the lookup seeded with that
        ' character, and ChrW(0) stops it being typed into the box.
        If Asc(e.KeyChar) = Keys.Enter Then Exit Sub
        SendDataFunction(GAL_MultipleSelection, e.KeyChar)
        e.KeyChar = ChrW(0)
    End Sub

    Private Sub txtAccounts_TextChanged(sender As Object, e As EventArgs) Handles txtState.TextChanged
        If Trim(txtState.Text) = "" Then
            txtState.Tag = ""
            mText = ""
            mTag = ""
        End If
    End Sub

    Private Sub btnElps_Click(sender As Object, e As EventArgs) Handles btnElps.Click
        ' ChrW(0) gives no seed character, so the lookup opens without a typed key.
        SendDataFunction(GAL_MultipleSelection, ChrW(0))
    End Sub

    Private Sub SendDataFunction(ByVal MultiSelection As Boolean, ByVal xkc As Char)

        If MultiSelection = True Then
            comman_cls_obj.GALlovState(frmLOV_State.enmLovType.MULTIPLE, txtState, GAL_CountryName, xkc)
        Else
            comman_cls_obj.GALlovState(frmLOV_State.enmLovType.SINGLES, txtState, GAL_CountryName, xkc)
        End If

        ' The box itself is passed to GALlovState, so the result is read back from whatever text
        ' and tag it left there.
        mText = txtState.Text
        mTag = txtState.Tag
    End Sub

End Class
