' Stand-in for WIA (Windows Image Acquisition, the scanner device): plain replacement with one stand-in scanner; not the real library.
' The one device is "Stand-in Scanner". Each connection to it has a feeder of PagesPerConnection blank white
' pages; Transfer encodes one page in the format asked for, and once the pages are used up it throws a
' COMException (feeder empty), as a scanner with an empty feeder would.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices

Namespace WIA

    Public Enum WiaDeviceType
        ScannerDeviceType = 1
    End Enum

    Public Class DeviceManager
        Private ReadOnly _infos As New DeviceInfos(New DeviceInfo() {New DeviceInfo("Stand-in Scanner")})

        Public ReadOnly Property DeviceInfos As DeviceInfos
            Get
                Return _infos
            End Get
        End Property
    End Class

    ''' <summary>The devices found.</summary>
    Public Class DeviceInfos
        Implements IEnumerable

        Private ReadOnly _items As List(Of DeviceInfo)

        Friend Sub New(ByVal items As IEnumerable(Of DeviceInfo))
            _items = New List(Of DeviceInfo)(items)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class DeviceInfo
        Private ReadOnly _properties As Properties

        Friend Sub New(ByVal name As String)
            _properties = New Properties(New [Property]() {New [Property]("Name", name)})
        End Sub

        Public ReadOnly Property Type As WiaDeviceType
            Get
                Return WiaDeviceType.ScannerDeviceType
            End Get
        End Property

        Public ReadOnly Property Properties As Properties
            Get
                Return _properties
            End Get
        End Property

        Public Function Connect() As Device
            Return New Device()
        End Function
    End Class

    ''' <summary>A device's properties.</summary>
    Public Class Properties
        Implements IEnumerable

        Private ReadOnly _items As List(Of [Property])

        Friend Sub New(ByVal items As IEnumerable(Of [Property]))
            _items = New List(Of [Property])(items)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class [Property]
        Private ReadOnly _name As String

        Private ReadOnly _value As Object

        Friend Sub New(ByVal name As String, ByVal value As Object)
            _name = name
            _value = value
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                Return _value
            End Get
        End Property
    End Class

    ''' <summary>A connected scanner: one item (its feeder), numbered 1.</summary>
    Public Class Device
        Friend Const PagesPerConnection As Integer = 2

        Private ReadOnly _items As Items

        Friend Sub New()
            _items = New Items(New Item(PagesPerConnection))
        End Sub

        Public ReadOnly Property Items As Items
            Get
                Return _items
            End Get
        End Property
    End Class

    Public Class Items
        Private ReadOnly _feeder As Item

        Friend Sub New(ByVal feeder As Item)
            _feeder = feeder
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Item
            Get
                If index <> 1 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return _feeder
            End Get
        End Property
    End Class

    ''' <summary>The scanner's feeder.</summary>
    Public Class Item
        Private Const PaperEmpty As Integer = &H80210003
        Private Const PageWidth As Integer = 425, PageHeight As Integer = 550 ' a letter page at 50 dots per inch
        Private _pagesLeft As Integer

        Friend Sub New(ByVal pages As Integer)
            _pagesLeft = pages
        End Sub

        ''' <summary>Scans the next page: an ImageFile with a blank white page encoded in the format
        ''' named by formatID (a GUID string, the same GUIDs as System.Drawing's ImageFormat).</summary>
        Public Function Transfer(ByVal formatID As String) As Object
            Dim format As ImageFormat = FindFormat(formatID)
            If _pagesLeft <= 0 Then Throw New COMException("The document feeder is empty.", PaperEmpty)
            _pagesLeft -= 1
            Using page As New Bitmap(PageWidth, PageHeight, PixelFormat.Format24bppRgb), g As Graphics = Graphics.FromImage(page), data As New MemoryStream()
                g.Clear(Color.White)
                page.Save(data, format)
                Return New ImageFile(data.ToArray())
            End Using
        End Function

        Private Shared Function FindFormat(ByVal formatID As String) As ImageFormat
            Dim wanted As Guid = New Guid(formatID)
            For Each known As ImageFormat In New ImageFormat() {ImageFormat.Bmp, ImageFormat.Png, ImageFormat.Jpeg, ImageFormat.Gif, ImageFormat.Tiff}
                If known.Guid = wanted Then Return known
            Next
            Throw New ArgumentException("The stand-in scanner cannot give format " & formatID & ".", NameOf(formatID))
        End Function
    End Class

    Public Class ImageFile
        Private ReadOnly _fileData As Vector

        Public Sub New()
            _fileData = New Vector(New Byte() {})
        End Sub

        Friend Sub New(ByVal bytes As Byte())
            _fileData = New Vector(bytes)
        End Sub

        ''' <summary>The encoded image file.</summary>
        Public ReadOnly Property FileData As Vector
            Get
                Return _fileData
            End Get
        End Property

    End Class

    Public Class Vector
        Private ReadOnly _bytes As Byte()

        Friend Sub New(ByVal bytes As Byte())
            _bytes = bytes
        End Sub

        ''' <summary>The bytes, as a Byte() in an Object.</summary>
        Public ReadOnly Property BinaryData As Object
            Get
                Return _bytes
            End Get
        End Property
    End Class

End Namespace
