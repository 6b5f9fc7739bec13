Imports System.IO

Public Class clsWiaScanner
    Dim Img As New WIA.ImageFile
    Dim format As String = "{B96B3CB1-0728-11D3-9D7B-0000F81EF32E}"
    Dim tempName As String
    Dim Manager As New WIA.DeviceManager
    Dim info As WIA.DeviceInfo
    Dim Scanner As WIA.Device
    Public ImgList As New ImageList
    Dim bt() As Byte

    ''' <summary>
    ''' Uses only the first scanner found. Pages are added to the shared ImgList, which is not
    ''' cleared between calls.
    ''' </summary>
    Public Function MultipleScan() As ImageList

        Try
            For Each info In Manager.DeviceInfos
                If info.Type = WIA.WiaDeviceType.ScannerDeviceType Then

                    Scanner = info.Connect()
                    If IsNothing(Scanner) Then MsgBox("Device Not Found", MsgBoxStyle.Critical) : Exit Function
                    Dim x As Integer

                    ' Always asks for 50 pages. Any failed transfer leaves the loop through the
                    ' Catch, which returns the pages collected so far.
                    For x = 1 To 50

                        ' Each page gets a new temp name, used both as its file path and as its
                        ' ImgList key; joined with the system's separator, as Image.Save and the
                        ' preview's Image.FromFile hand the path to the native image library as is.
                        tempName = Path.Combine(Connection.SERVER_FOLDER_ADDRESS, Connection.GetTempName("Temp") & ".Jpeg")
                        Img = DirectCast(Scanner.Items(1).Transfer(format), WIA.ImageFile)
                        bt = DirectCast(Img.FileData.BinaryData, Byte())
                        Using img1 As New MemoryStream(bt)
                            Using Image = System.Drawing.Image.FromStream(img1)
                                Image.Save(tempName, System.Drawing.Imaging.ImageFormat.Jpeg)
                                ImgList.Images.Add(tempName, New Bitmap(Image))
                            End Using
                        End Using

                    Next
                    Scanner = Nothing

                    Return ImgList
                End If
            Next

        Catch ex As Exception

            If IsNothing(Scanner) Then

            Else : Scanner = Nothing
            End If
            Return ImgList
        End Try
    End Function
End Class
