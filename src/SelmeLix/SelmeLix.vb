' Defines two event-argument types: one carries a size for a popup that can be read and changed
' after creation, and one carries a drawing surface and target rectangle that are fixed when it is
' built.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Windows.Forms.Design.Behavior
Imports System.Windows.Forms.Design
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Management

Namespace SelmeLix
    Public Class PopupEventArgs
        Inherits EventArgs

        Dim _size As Size
        ''' <summary>
        ''' No constructor sets this, so it holds an empty Size until the code raising or handling
        ''' the event assigns it.
        ''' </summary>
        Public Property [Size]() As Size
            Get
                Return _size
            End Get
            Set(ByVal value As Size)
                _size = value
            End Set
        End Property

    End Class
    Public Class DrawEventArgs
        Inherits EventArgs

        Dim _g As Graphics
        Dim _rect As Rectangle
        ''' <summary>
        ''' Both values are stored as passed, with no check for Nothing; the read-only properties
        ''' below give no way to replace them later.
        ''' </summary>
        Public Sub New(ByVal g As Graphics, ByVal rect As Rectangle)
            _g = g
            _rect = rect
        End Sub

        Public ReadOnly Property Graphics() As Graphics
            Get
                Return _g
            End Get
        End Property

        Public ReadOnly Property Rectangle() As Rectangle
            Get
                Return _rect
            End Get
        End Property

    End Class
End Namespace
