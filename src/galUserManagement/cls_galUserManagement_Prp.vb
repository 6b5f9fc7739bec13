' Holds one row of per-user form permissions: who the row is for, which form or menu item it
' covers, and allow flags for adding, editing, deleting and displaying, with separate flags for
' editing and deleting before printing. Each p-prefixed property reads and writes a private
' underscore field with no checks, so the class gives no meaning to the flag values; whatever the
' caller stores is returned unchanged.
Namespace galUserManagement
Public Class cls_galUserManagement_Prp
    Private _Sno As Integer
    Public Property pSno() As Integer
        Get
            Return _Sno
        End Get
        Set(ByVal value As Integer)
            Me._Sno = value
        End Set
    End Property

    Private _UserID As Integer
    Public Property pUserID() As Integer
        Get
            Return _UserID
        End Get
        Set(ByVal value As Integer)
            Me._UserID = value
        End Set
    End Property

    Private _FormCaption As String
    Public Property pFormCaption() As String
        Get
            Return _FormCaption
        End Get
        Set(ByVal value As String)
            Me._FormCaption = value
        End Set
    End Property

    ''' <summary>
    ''' Every allow flag is a String, not a Boolean, so the values it may hold are settled by the
    ''' code that reads and writes it, not by this class.
    ''' </summary>
    Private _AddAllow As String
    Public Property pAddAllow() As String
        Get
            Return _AddAllow
        End Get
        Set(ByVal value As String)
            Me._AddAllow = value
        End Set
    End Property

    Private _EditAllow As String
    Public Property pEditAllow() As String
        Get
            Return _EditAllow
        End Get
        Set(ByVal value As String)
            Me._EditAllow = value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from _EditAllow so that editing in general and editing before printing can be
    ''' granted independently.
    ''' </summary>
    Private _EditBeforePrintAllow As String
    Public Property pEditBeforePrintAllow() As String
        Get
            Return _EditBeforePrintAllow
        End Get
        Set(ByVal value As String)
            Me._EditBeforePrintAllow = value
        End Set
    End Property

    Private _DeleteAllow As String
    Public Property pDeleteAllow() As String
        Get
            Return _DeleteAllow
        End Get
        Set(ByVal value As String)
            Me._DeleteAllow = value
        End Set
    End Property

    Private _DeleteBeforePrintAllow As String
    Public Property pDeleteBeforePrintAllow() As String
        Get
            Return _DeleteBeforePrintAllow
        End Get
        Set(ByVal value As String)
            Me._DeleteBeforePrintAllow = value
        End Set
    End Property

    Private _DisplayAllow As String
    Public Property pDisplayAllow() As String
        Get
            Return _DisplayAllow
        End Get
        Set(ByVal value As String)
            Me._DisplayAllow = value
        End Set
    End Property

    Private _FormName As String
    Public Property pFormName() As String
        Get
            Return _FormName
        End Get
        Set(ByVal value As String)
            Me._FormName = value
        End Set
    End Property

    ''' <summary>
    ''' A second user ID alongside _UserID; both are plain Integers defaulting to 0, and the class
    ''' does not relate them.
    ''' </summary>
    Private _AllowUserID As Integer
    Public Property pAllowUserID() As Integer
        Get
            Return _AllowUserID
        End Get
        Set(ByVal value As Integer)
            Me._AllowUserID = value
        End Set
    End Property

    ''' <summary>
    ''' Identifies the form by a menu ID in addition to _FormName and _FormCaption; the three are
    ''' not kept in step here.
    ''' </summary>
    Private _MenuMasterID As Integer
    Public Property pMenuMasterID() As Integer
        Get
            Return _MenuMasterID
        End Get
        Set(ByVal value As Integer)
            Me._MenuMasterID = value
        End Set
    End Property

End Class
End Namespace
