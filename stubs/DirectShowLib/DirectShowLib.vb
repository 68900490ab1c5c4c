' Stand-in for DirectShow's interop library DirectShowLib, which Mono lacks. Nothing is decoded or
' drawn: RenderFile hands the frame size in an AVI's main header ('avih') to the graph's renderers.
Public Interface IBaseFilter
End Interface

Public Interface IGraphBuilder
    Function AddFilter(filter As IBaseFilter, name As String) As Integer
    Function RenderFile(file As String, playList As String) As Integer
End Interface

Public Interface IMediaControl
    Function Run() As Integer
End Interface

' What the two windowless controls share; T keeps them apart.
Public Interface IWindowlessControl(Of T)
    Function SetVideoClippingWindow(hwnd As IntPtr) As Integer
    Function GetNativeVideoSize(ByRef width As Integer, ByRef height As Integer, ByRef arWidth As Integer, ByRef arHeight As Integer) As Integer
    Function DisplayModeChanged() As Integer
End Interface

Public Interface IVMRWindowlessControl9
    Inherits IWindowlessControl(Of VideoMixingRenderer9)
End Interface

Public Interface IVMRWindowlessControl
    Inherits IWindowlessControl(Of VideoMixingRenderer)
End Interface

Public Class FilterGraph
    Implements IGraphBuilder, IMediaControl
    Private ReadOnly Filters As New List(Of Object)

    Public Function AddFilter(filter As IBaseFilter, name As String) As Integer Implements IGraphBuilder.AddFilter
        Filters.Add(filter)
        Return 0
    End Function

    Public Function RenderFile(file As String, playList As String) As Integer Implements IGraphBuilder.RenderFile
        Dim header(255) As Byte
        Using stream As IO.Stream = IO.File.OpenRead(file)
            stream.Read(header, 0, header.Length)
        End Using
        Dim text As String = System.Text.Encoding.ASCII.GetString(header)
        Dim avih As Integer = text.IndexOf("avih")
        If Not text.StartsWith("RIFF") OrElse text.Substring(8, 4) <> "AVI " OrElse avih < 0 Then Return &H80040265
        For Each filter As Object In Filters
            filter.Width = BitConverter.ToInt32(header, avih + 40)
            filter.Height = BitConverter.ToInt32(header, avih + 44)
        Next
        Return 0
    End Function

    Public Function Run() As Integer Implements IMediaControl.Run
        Return 0
    End Function
End Class

Public MustInherit Class Renderer(Of T)
    Implements IBaseFilter, IWindowlessControl(Of T)
    Public Window As IntPtr, Width, Height, DisplayChanges As Integer

    Public Function SetVideoClippingWindow(hwnd As IntPtr) As Integer Implements IWindowlessControl(Of T).SetVideoClippingWindow
        Window = hwnd
        Return 0
    End Function

    Public Function GetNativeVideoSize(ByRef width As Integer, ByRef height As Integer, ByRef arWidth As Integer, ByRef arHeight As Integer) As Integer Implements IWindowlessControl(Of T).GetNativeVideoSize
        width = Me.Width : height = Me.Height : arWidth = Me.Width : arHeight = Me.Height
        Return If(Me.Width = 0, &H80004005, 0)
    End Function

    Public Function DisplayModeChanged() As Integer Implements IWindowlessControl(Of T).DisplayModeChanged
        DisplayChanges += 1
        Return 0
    End Function
End Class

Public Class VideoMixingRenderer9
    Inherits Renderer(Of VideoMixingRenderer9)
    Implements IVMRWindowlessControl9
End Class

Public Class VideoMixingRenderer
    Inherits Renderer(Of VideoMixingRenderer)
    Implements IVMRWindowlessControl
End Class
