' Stand-in for Microsoft.VisualBasic.PowerPacks, which is not to be had on this machine.
' Written from CALDANO's own calls only: the shapes of the output strips and the block diagram
' (ShapeContainer, LineShape, RectangleShape, OvalShape) and Printing.PrintForm, which copies the
' window from the screen and prints or previews it through a PrintDocument.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms

''' <summary>
''' Imitates the PowerPacks shapes and PrintForm. A ShapeContainer control paints its shapes from
''' the last in Shapes to the first, so index 0 ends up on top. PrintForm copies a window's client
''' area off the screen and scales it into the margins of one printed or previewed page.
''' </summary>
Public Enum BackStyle
    Transparent = 0
    Opaque = 1
End Enum

Public Enum FillStyle
    Transparent = 0
    Solid = 1
End Enum

''' <summary>Holds shapes and paints them; the first shape in Shapes is drawn on top.</summary>
Public Class ShapeContainer
    Inherits Control

    Public ReadOnly Property Shapes As New ShapeCollection(Me)

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
        BackColor = Color.Transparent
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        For i As Integer = Shapes.Count - 1 To 0 Step -1
            Shapes(i).Draw(e.Graphics)
        Next
    End Sub
End Class

''' <summary>
''' Only AddRange sets each shape's Parent and repaints the container. The inherited Add does
''' neither, unlike the PowerPacks collection, whose Add attaches the shape.
''' </summary>
Public Class ShapeCollection
    Inherits List(Of Shape)

    Private ReadOnly owner As ShapeContainer

    Public Sub New(ByVal container As ShapeContainer)
        owner = container
    End Sub

    Public Overloads Sub AddRange(ByVal items As Shape())
        For Each s As Shape In items
            s.Parent = owner
            Add(s)
        Next
        owner.Invalidate()
    End Sub
End Class

Public MustInherit Class Shape
    Inherits Component

    Public Property Name As String
    Public Property Enabled As Boolean = True
    Public Property BorderColor As Color = SystemColors.WindowText
    Public Property BorderWidth As Integer = 1
    Public Property Parent As ShapeContainer

    Public Sub SendToBack()
        If Parent Is Nothing Then Return
        Parent.Shapes.Remove(Me)
        Parent.Shapes.Add(Me)
        Parent.Invalidate()
    End Sub

    Friend MustOverride Sub Draw(ByVal g As Graphics)
End Class

Public Class LineShape
    Inherits Shape

    Public Property X1 As Integer
    Public Property Y1 As Integer
    Public Property X2 As Integer
    Public Property Y2 As Integer

    Friend Overrides Sub Draw(ByVal g As Graphics)
        Using p As New Pen(BorderColor, BorderWidth)
            g.DrawLine(p, X1, Y1, X2, Y2)
        End Using
    End Sub
End Class

Public MustInherit Class SimpleShape
    Inherits Shape

    Public Property Location As Point
    Public Property Size As Size
    Public Property BackStyle As BackStyle
    Public Property FillStyle As FillStyle
    Public Property FillColor As Color = Color.Black
    Public Property BackColor As Color = SystemColors.Control
    Public Property BackgroundImageLayout As ImageLayout

    Protected MustOverride Function Outline(ByVal r As Rectangle) As GraphicsPath

    Friend Overrides Sub Draw(ByVal g As Graphics)
        Using path As GraphicsPath = Outline(New Rectangle(Location, Size))
            If BackStyle = BackStyle.Opaque Then
                Using b As New SolidBrush(BackColor)
                    g.FillPath(b, path)
                End Using
            End If
            If FillStyle = FillStyle.Solid Then
                Using b As New SolidBrush(FillColor)
                    g.FillPath(b, path)
                End Using
            End If
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawPath(p, path)
            End Using
        End Using
    End Sub
End Class

Public Class RectangleShape
    Inherits SimpleShape

    Public Property CornerRadius As Integer

    Protected Overrides Function Outline(ByVal r As Rectangle) As GraphicsPath
        Dim path As New GraphicsPath()
        Dim d As Integer = Math.Min(2 * CornerRadius, Math.Min(r.Width, r.Height))
        If d <= 0 Then
            path.AddRectangle(r)
        Else
            path.AddArc(r.X, r.Y, d, d, 180, 90)
            path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
            path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
            path.CloseFigure()
        End If
        Return path
    End Function
End Class

Public Class OvalShape
    Inherits SimpleShape

    Protected Overrides Function Outline(ByVal r As Rectangle) As GraphicsPath
        Dim path As New GraphicsPath()
        path.AddEllipse(r)
        Return path
    End Function
End Class

Namespace Printing

    ''' <summary>Prints an image of a form: to a preview dialog, a printer or a file.</summary>
    Public Class PrintForm
        Inherits Component

        Public Enum PrintOption
            ClientAreaOnly = 1
        End Enum

        Public Property DocumentName As String = "document"
        Public Property Form As Form
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrinterSettings As PrinterSettings
        Public Property PrintFileName As String

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>
        ''' printFormOption is ignored here, so the client area is always captured, unlike
        ''' PowerPacks, whose PrintForm honours options such as FullWindow.
        ''' </summary>
        Public Sub Print(ByVal printForm As Form, ByVal printFormOption As PrintOption)
            ' The window's client area as it is on the screen (Mono's DrawToBitmap leaves out child controls).
            Application.DoEvents() ' lets the controls repaint where a dialog has just closed
            Dim image As New Bitmap(printForm.ClientSize.Width, printForm.ClientSize.Height)
            Using g As Graphics = Graphics.FromImage(image)
                g.CopyFromScreen(printForm.PointToScreen(Point.Empty), Point.Empty, image.Size)
            End Using
            Using doc As New PrintDocument()
                doc.DocumentName = DocumentName
                If PrinterSettings IsNot Nothing Then doc.PrinterSettings = PrinterSettings
                doc.DefaultPageSettings = doc.PrinterSettings.DefaultPageSettings
                If PrintAction = PrintAction.PrintToFile Then
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = PrintFileName
                End If
                AddHandler doc.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Dim area As Rectangle = e.MarginBounds
                        Dim scale As Double = Math.Min(area.Width / image.Width, area.Height / image.Height)
                        e.Graphics.DrawImage(image, area.X, area.Y, CInt(image.Width * scale), CInt(image.Height * scale))
                        e.HasMorePages = False
                    End Sub
                If PrintAction = PrintAction.PrintToPreview Then
                    Using dlg As New PrintPreviewDialog()
                        dlg.Document = doc
                        dlg.ShowDialog()
                    End Using
                Else
                    doc.Print()
                End If
            End Using
            image.Dispose()
        End Sub
    End Class

End Namespace
