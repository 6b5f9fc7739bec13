''' <summary>
''' Turns a city text box plus an ellipsis button into a lookup field. Keystrokes other than Enter,
''' and button clicks, are handed to GALLovCity along with the box, the country and state names, and
''' the single-or-multiple mode. After each lookup the box's Text and Tag are copied into mText and
''' mTag, which GAL_Text and GAL_Tag return. Set the country and state names beforehand, because
''' they are passed on every call.
''' </summary>
Public Class LovCity

    Private MultipleSelection As Boolean
    Private vCountryName As String
    Private vStateName As String
    Private mText As String
    Private mTag As String


    Public Event GAL_KeyPress()

    ''' <summary>
    ''' Runs on every key, Enter included, so a host form can react to typing in the box.
    ''' </summary>
    Public Sub GAL_CityName_Keypress(ByVal sender As Object, ByVal e As EventArgs) Handles txtCity.KeyPress
        RaiseEvent GAL_KeyPress()
    End Sub

    Public Property GAL_Text() As String
        Get
            Return mText
        End Get
        Set(value As String)
            mText = value
            txtCity.Text = value
        End Set
    End Property
    Public Sub GAL_ClearData()
        mText = ""
        mTag = ""
        txtCity.Text = ""
        txtCity.Tag = ""
    End Sub
    Public Property GAL_Tag() As String
        Get
            Return mTag
        End Get
        Set(value As String)
            mTag = value
            txtCity.Tag = value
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
    Public Property GAL_CountryName() As String
        Get
            Return vCountryName
        End Get
        Set(value As String)
            vCountryName = value
        End Set
    End Property

    Public Property GAL_StateName() As String
        Get
            Return vStateName
        End Get
        Set(value As String)
            vStateName = value
        End Set
    End Property

    Private Sub txtAccounts_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCity.KeyPress
        ' Enter passes through unchanged. Any other character is forwarded as the lookup's
        ' starting key and then cancelled by setting it to the null character, so it never reaches
        ' the box itself.
        If Not (Asc(e.KeyChar) = Keys.Enter) Then
            SendDataFunction(GAL_MultipleSelection, e.KeyChar)
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtAccounts_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCity.TextChanged
        ' Trim makes a whitespace-only box count as empty, so blanking the box also drops the
        ' stored Tag and both cached values.
        If Trim(txtCity.Text) = "" Then
            txtCity.Tag = ""
            mText = ""
            mTag = ""
        End If
    End Sub

    Private Sub btnElps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElps.Click
        ' Nothing converts to the null character, so the lookup opens without a starting key.
        SendDataFunction(GAL_MultipleSelection, Nothing)
    End Sub

    Private Sub SendDataFunction(ByVal MultiSelection As Boolean, ByVal xkc As Char)
        If MultiSelection Then
            Connection.comman_cls_obj.GALLovCity(frmLOV_City.enmLovType.MULTIPLE, Me.txtCity, Me.GAL_CountryName, Me.GAL_StateName, xkc)
        Else
            Connection.comman_cls_obj.GALLovCity(frmLOV_City.enmLovType.SINGLES, Me.txtCity, Me.GAL_CountryName, Me.GAL_StateName, xkc)
        End If
        mText = txtCity.Text
        mTag = txtCity.Tag
    End Sub

End Class
