' Stand-in for DirectShowLib, which Mono lacks: it only reads an AVI's frame size from its 'avih'.
Public Interface IBaseFilter
End Interface

Public Interface IGraphBuilder
    Function AddFilter(filter As IBaseFilter, name As String) As Integer
    Function RenderFile(file As String, playList As String) As Integer
End Interface

Public Interface IMediaControl
    Function Run() As Integer
End Interface

Public Interface IVMRWindowlessControl
    Function SetVideoClippingWindow(hwnd As IntPtr) As Integer
    Function GetNativeVideoSize(ByRef width As Integer, ByRef height As Integer, ByRef arWidth As Integer, ByRef arHeight As Integer) As Integer
    Function DisplayModeChanged() As Integer
End Interface

' Here the VMR-9's control extends the VMR-7's.
Public Interface IVMRWindowlessControl9
    Inherits IVMRWindowlessControl
End Interface

Public Class FilterGraph
    Implements IGraphBuilder, IMediaControl
    Private ReadOnly Filters As New List(Of VideoMixingRenderer)

    Public Function AddFilter(filter As IBaseFilter, name As String) As Integer Implements IGraphBuilder.AddFilter
        Filters.Add(filter)
        Return 0
    End Function

    ''' <summary>
    ''' Unlike DirectShow, which builds a playback chain, this only copies the values at 'avih'+40
    ''' and +44 in the first 256 bytes into each added renderer.
    ''' </summary>
    Public Function RenderFile(file As String, playList As String) As Integer Implements IGraphBuilder.RenderFile
        Dim header(255) As Byte
        Using stream As Stream = System.IO.File.OpenRead(file)
            stream.Read(header, 0, header.Length)
        End Using
        Dim text As String = System.Text.Encoding.ASCII.GetString(header)
        Dim avih As Integer = text.IndexOf("avih")
        If Not text.StartsWith("RIFF") Or avih < 0 Then Return &H80040265
        For Each filter As VideoMixingRenderer In Filters
            filter.Width = BitConverter.ToInt32(header, avih + 40)
            filter.Height = BitConverter.ToInt32(header, avih + 44)
        Next
        Return 0
    End Function

    Public Function Run() As Integer Implements IMediaControl.Run
        Return 0
    End Function
End Class

Public Class VideoMixingRenderer
    Implements IBaseFilter, IVMRWindowlessControl
    Public Window As IntPtr, Width, Height, DisplayChanges As Integer

    Public Function SetVideoClippingWindow(hwnd As IntPtr) As Integer Implements IVMRWindowlessControl.SetVideoClippingWindow
        Window = hwnd
        Return 0
    End Function

    ''' <summary>
    ''' The aspect-ratio arguments are left unchanged here, unlike DirectShow, which fills them.
    ''' </summary>
    Public Function GetNativeVideoSize(ByRef width As Integer, ByRef height As Integer, ByRef arWidth As Integer, ByRef arHeight As Integer) As Integer Implements IVMRWindowlessControl.GetNativeVideoSize
        width = Me.Width
        height = Me.Height
        Return 0
    End Function

    Public Function DisplayModeChanged() As Integer Implements IVMRWindowlessControl.DisplayModeChanged
        DisplayChanges += 1
        Return 0
    End Function
End Class

Public Class VideoMixingRenderer9
    Inherits VideoMixingRenderer
    Implements IVMRWindowlessControl9
End Class
