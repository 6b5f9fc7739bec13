' Carries one student's record as a plain set of read-write properties, each p-prefixed property
' wrapping a private field of the same name without the prefix. Nothing is checked or converted on
' get or set, so whatever the caller stores is exactly what cls_StudentMaster sends to its stored
' procedure. Fields never set keep their type's default: 0 for Integer, Nothing for String and 1
' Jan 0001 for Date, and those defaults are bound as parameters like any other value.
Imports System.Data.SqlClient
Namespace StudentMaster
Public Class cls_StudentMaster_Prp
    ''' <summary>
    ''' The key used by both Insert_Update and Delete; it stays 0 unless the caller sets it.
    ''' </summary>
    Private StudentID As Integer
    Public Property pStudentID() As Integer
        Get
            Return StudentID
        End Get
        Set(ByVal value As Integer)
            StudentID = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, so any leading zeros or letters in the card number survive exactly as typed.
    ''' </summary>
    Private StudentCardNo As String
    Public Property pStudentCardNo() As String
        Get
            Return StudentCardNo
        End Get
        Set(ByVal value As String)
            StudentCardNo = value
        End Set
    End Property


    Private FirstName As String
    Public Property pFirstName() As String
        Get
            Return FirstName
        End Get
        Set(ByVal value As String)
            FirstName = value
        End Set
    End Property


    Private LastName As String
    Public Property pLastName() As String
        Get
            Return LastName
        End Get
        Set(ByVal value As String)
            LastName = value
        End Set
    End Property


    Private LocalAddress As String
    Public Property pLocalAddress() As String
        Get
            Return LocalAddress
        End Get
        Set(ByVal value As String)
            LocalAddress = value
        End Set
    End Property


    Private PermanentAddress As String
    Public Property pPermanentAddress() As String
        Get
            Return PermanentAddress
        End Get
        Set(ByVal value As String)
            PermanentAddress = value
        End Set
    End Property


    Private Gender As String
    Public Property pGender() As String
        Get
            Return Gender
        End Get
        Set(ByVal value As String)
            Gender = value
        End Set
    End Property


    ''' <summary>
    ''' DOB and DOJ are Date values, so a blank entry cannot be held as Nothing; an unset one simply
    ''' reads as 1 Jan 0001.
    ''' </summary>
    Private DOB As Date
    Public Property pDOB() As Date
        Get
            Return DOB
        End Get
        Set(ByVal value As Date)
            DOB = value
        End Set
    End Property


    Private DOJ As Date
    Public Property pDOJ() As Date
        Get
            Return DOJ
        End Get
        Set(ByVal value As Date)
            DOJ = value
        End Set
    End Property


    ''' <summary>
    ''' Phone and mobile numbers are held as String, keeping formatting characters and leading zeros
    ''' exactly as the caller supplies them.
    ''' </summary>
    Private PhoneNo As String
    Public Property pPhoneNo() As String
        Get
            Return PhoneNo
        End Get
        Set(ByVal value As String)
            PhoneNo = value
        End Set
    End Property


    Private EmailID As String
    Public Property pEmailID() As String
        Get
            Return EmailID
        End Get
        Set(ByVal value As String)
            EmailID = value
        End Set
    End Property


    Private Nationality As String
    Public Property pNationality() As String
        Get
            Return Nationality
        End Get
        Set(ByVal value As String)
            Nationality = value
        End Set
    End Property


    Private FatherName As String
    Public Property pFatherName() As String
        Get
            Return FatherName
        End Get
        Set(ByVal value As String)
            FatherName = value
        End Set
    End Property


    Private FatherOccupation As String
    Public Property pFatherOccupation() As String
        Get
            Return FatherOccupation
        End Get
        Set(ByVal value As String)
            FatherOccupation = value
        End Set
    End Property


    Private FatherMobileNo As String
    Public Property pFatherMobileNo() As String
        Get
            Return FatherMobileNo
        End Get
        Set(ByVal value As String)
            FatherMobileNo = value
        End Set
    End Property


    Private MotherName As String
    Public Property pMotherName() As String
        Get
            Return MotherName
        End Get
        Set(ByVal value As String)
            MotherName = value
        End Set
    End Property


    Private MotherOccupation As String
    Public Property pMotherOccupation() As String
        Get
            Return MotherOccupation
        End Get
        Set(ByVal value As String)
            MotherOccupation = value
        End Set
    End Property


    Private MotherMobileNo As String
    Public Property pMotherMobileNo() As String
        Get
            Return MotherMobileNo
        End Get
        Set(ByVal value As String)
            MotherMobileNo = value
        End Set
    End Property


    ''' <summary>
    ''' ClassID is declared before CourseID here but bound after it in Insert_Update; binding is by
    ''' parameter name, so declaration order does not matter.
    ''' </summary>
    Private ClassID As Integer
    Public Property pClassID() As Integer
        Get
            Return ClassID
        End Get
        Set(ByVal value As Integer)
            ClassID = value
        End Set
    End Property


    Private CourseID As Integer
    Public Property pCourseID() As Integer
        Get
            Return CourseID
        End Get
        Set(ByVal value As Integer)
            CourseID = value
        End Set
    End Property

    ''' <summary>
    ''' Like ClassID and CourseID, this ID is passed on as given; the class does not check that it
    ''' refers to an existing row.
    ''' </summary>
    Private ProgrammeID As Integer
    Public Property pProgrammeID() As Integer
        Get
            Return ProgrammeID
        End Get
        Set(ByVal value As Integer)
            ProgrammeID = value
        End Set
    End Property

    ''' <summary>
    ''' The hostel flag is a String rather than a Boolean, and the code fixes no set of values for
    ''' it; it is sent unchanged alongside HostelID and HostelRoomNo, which are neither cleared nor
    ''' checked against it.
    ''' </summary>
    Private IsUseHostel As String
    Public Property pIsUseHostel() As String
        Get
            Return IsUseHostel
        End Get
        Set(ByVal value As String)
            IsUseHostel = value
        End Set
    End Property

    Private HostelID As Integer
    Public Property pHostelID() As Integer
        Get
            Return HostelID
        End Get
        Set(ByVal value As Integer)
            HostelID = value
        End Set
    End Property

    Private HostelRoomNo As String
    Public Property pHostelRoomNo() As String
        Get
            Return HostelRoomNo
        End Get
        Set(ByVal value As String)
            HostelRoomNo = value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as IsUseHostel: a free String flag, sent with TransportID with nothing here
    ''' tying the two together.
    ''' </summary>
    Private IsUseTransport As String
    Public Property pIsUseTransport() As String
        Get
            Return IsUseTransport
        End Get
        Set(ByVal value As String)
            IsUseTransport = value
        End Set
    End Property

    Private TransportID As Integer
    Public Property pTransportID() As Integer
        Get
            Return TransportID
        End Get
        Set(ByVal value As Integer)
            TransportID = value
        End Set
    End Property


    ''' <summary>
    ''' Stored as String so the number keeps its digits exactly, with no numeric conversion or range
    ''' limit.
    ''' </summary>
    Private AadharCardNo As String
    Public Property pAadharCardNo() As String
        Get
            Return AadharCardNo
        End Get
        Set(ByVal value As String)
            AadharCardNo = value
        End Set
    End Property


    Private BloodGroup As String
    Public Property pBloodGroup() As String
        Get
            Return BloodGroup
        End Get
        Set(ByVal value As String)
            BloodGroup = value
        End Set
    End Property

    ''' <summary>
    ''' An Integer, so the absence of an agent can only be passed as a number such as the default 0,
    ''' never as a database null.
    ''' </summary>
    Private AgentID As Integer
    Public Property pAgentID() As Integer
        Get
            Return AgentID
        End Get
        Set(ByVal value As Integer)
            AgentID = value
        End Set
    End Property

    ''' <summary>
    ''' Both user IDs are bound on every Insert_Update call, whether the procedure inserts or
    ''' updates; the class does not choose one over the other.
    ''' </summary>
    Private EnterbyUserID As Integer
    Public Property pEnterbyUserID() As Integer
        Get
            Return EnterbyUserID
        End Get
        Set(ByVal value As Integer)
            EnterbyUserID = value
        End Set
    End Property


    Private LastModifiedByUserID As Integer
    Public Property pLastModifiedByUserID() As Integer
        Get
            Return LastModifiedByUserID
        End Get
        Set(ByVal value As Integer)
            LastModifiedByUserID = value
        End Set
    End Property

    ''' <summary>
    ''' EnteredON and LastModifiedON are never stamped by this class or by cls_StudentMaster; they
    ''' carry whatever time the caller assigns, or 1 Jan 0001 if none.
    ''' </summary>
    Private EnteredON As Date
    Public Property pEnteredON() As Date
        Get
            Return EnteredON
        End Get
        Set(ByVal value As Date)
            EnteredON = value
        End Set
    End Property

    Private LastModifiedON As Date
    Public Property pLastModifiedON() As Date
        Get
            Return LastModifiedON
        End Get
        Set(ByVal value As Date)
            LastModifiedON = value
        End Set
    End Property

End Class
End Namespace
