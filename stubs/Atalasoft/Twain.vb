' Stand-in for the Atalasoft TWAIN scanner library (DotTwain), which drives a scanner device and
' is served by no package registry. There is no device here: choosing the source gives the one
' stand-in device, and Acquire hands back a blank white page through ImageAcquired.
Imports System.ComponentModel

Namespace Atalasoft.Twain

    Public Enum CountryCode
        None = 0
        USA = 1
    End Enum

    Public Enum LanguageType
        None = 0
        English = 13
    End Enum

    <Flags()> Public Enum TwainDataGroupFlags
        None = 0
        Control = 1
        Image = 2
        Audio = 4
    End Enum

    Public Class ApplicationIdentity
        Public Property Country As CountryCode
        Public Property Info As String
        Public Property Language As LanguageType
        Public Property Manufacturer As String
        Public Property ProductFamily As String
        Public Property ProductName As String
        Public Property ProtocolMajor As Integer
        Public Property ProtocolMinor As Integer
        Public Property SupportedGroups As TwainDataGroupFlags
        Public Property VersionMajor As Integer
        Public Property VersionMinor As Integer
    End Class

    Public Class AcquireEventArgs
        Inherits EventArgs

        Private _image As Image

        Public Sub New(ByVal img As Image)
            _image = img
        End Sub

        Public ReadOnly Property Image As Image
            Get
                Return _image
            End Get
        End Property
    End Class

    Public Class Acquisition
        Inherits Component

        Public Event ImageAcquired(ByVal sender As Object, ByVal e As AcquireEventArgs)

        Private _identity As New ApplicationIdentity

        Public ReadOnly Property ApplicationIdentity As ApplicationIdentity
            Get
                Return _identity
            End Get
        End Property

        Public Property Parent As Control

        Public Function ShowSelectSource() As Device
            Return New Device(Me)
        End Function

        Friend Sub OnImageAcquired(ByVal img As Image)
            RaiseEvent ImageAcquired(Me, New AcquireEventArgs(img))
        End Sub
    End Class

    Public Class Device
        Private _owner As Acquisition

        Friend Sub New(ByVal owner As Acquisition)
            _owner = owner
        End Sub

        Public Property ModalAcquire As Boolean

        ' One blank US Letter page at 100 dpi.
        Public Sub Acquire()
            Dim page As New Bitmap(850, 1100)
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
            End Using
            _owner.OnImageAcquired(page)
        End Sub
    End Class

End Namespace
