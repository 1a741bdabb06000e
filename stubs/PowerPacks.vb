' Stand-in for Microsoft.VisualBasic.PowerPacks (ShapeContainer, Shape, RectangleShape, LineShape,
' Printing.PrintForm), which can't be had on this machine. Only the members the program's designers and
' FormCompressorData use: shapes are drawn plainly by their container; PrintForm prints the form's client
' area, taken from the screen, on the printer or through the printer into the print file.
Namespace Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property Anchor As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left
        Public Property BorderWidth As Integer = 1
        Public Property BorderColor As Color = SystemColors.WindowText
        Public Event MouseMove As MouseEventHandler
        Friend MustOverride Sub Draw(g As Graphics)
        Friend MustOverride Function Contains(p As Point) As Boolean
        Friend Sub RaiseMouseMove(e As MouseEventArgs)
            RaiseEvent MouseMove(Me, e)
        End Sub
    End Class

    Public Class RectangleShape
        Inherits Shape
        Public Property Location As Point
        Public Property Size As Size
        Friend Overrides Sub Draw(g As Graphics)
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawRectangle(p, New Rectangle(Location, Size))
            End Using
        End Sub
        Friend Overrides Function Contains(p As Point) As Boolean
            Return New Rectangle(Location, Size).Contains(p)
        End Function
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property Y1 As Integer
        Public Property X2 As Integer
        Public Property Y2 As Integer
        Friend Overrides Sub Draw(g As Graphics)
            Using p As New Pen(BorderColor, BorderWidth)
                g.DrawLine(p, X1, Y1, X2, Y2)
            End Using
        End Sub
        Friend Overrides Function Contains(p As Point) As Boolean
            Return Rectangle.FromLTRB(Math.Min(X1, X2) - 2, Math.Min(Y1, Y2) - 2, Math.Max(X1, X2) + 2, Math.Max(Y1, Y2) + 2).Contains(p)
        End Function
    End Class

    ''' <summary>A transparent control that draws its shapes and passes the mouse on to them.</summary>
    Public Class ShapeContainer
        Inherits UserControl
        Public ReadOnly Property Shapes As New ShapeCollection(Me)

        Public Sub New()
            Dock = DockStyle.Fill
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each s As Shape In Shapes
                s.Draw(e.Graphics)
            Next
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            For Each s As Shape In Shapes
                If s.Contains(e.Location) Then s.RaiseMouseMove(e)
            Next
        End Sub

        Public Class ShapeCollection
            Inherits List(Of Shape)
            Private ReadOnly owner As ShapeContainer
            Friend Sub New(owner As ShapeContainer)
                Me.owner = owner
            End Sub
            Public Overloads Sub AddRange(shapes As Shape())
                MyBase.AddRange(shapes)
                owner.Invalidate()
            End Sub
        End Class
    End Class

End Namespace

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    ''' <summary>Prints a form's client area on the printer, or for PrintToFile into PrintFileName (the printer's own output).</summary>
    Public Class PrintForm
        Inherits System.ComponentModel.Component

        Public Enum PrintOption
            ClientAreaOnly = 1
        End Enum

        Public Property DocumentName As String = "document"
        Public Property Form As Form
        Public Property PrintAction As System.Drawing.Printing.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Public Property PrinterSettings As System.Drawing.Printing.PrinterSettings
        Public Property PrintFileName As String

        Public Sub New(container As System.ComponentModel.IContainer)
            container?.Add(Me)
        End Sub

        Public Sub Print(printForm As Form, printFlags As PrintOption)
            ' The picture is taken from the screen, so it shows the form as drawn, child controls included;
            ' it is taken once the file dialog that may have called Print has closed.
            Dim Later As New Timer With {.Interval = 300}
            AddHandler Later.Tick, Sub()
                                       Later.Dispose()
                                       PrintNow(printForm)
                                   End Sub
            Later.Start()
        End Sub

        Private Sub PrintNow(printForm As Form)
            Dim area = printForm.RectangleToScreen(printForm.ClientRectangle)
            printForm.Refresh()
            Using image As New Bitmap(area.Width, area.Height)
                Using g = Graphics.FromImage(image)
                    g.CopyFromScreen(area.Location, Point.Empty, area.Size)
                End Using
                Using doc As New System.Drawing.Printing.PrintDocument()
                    doc.DocumentName = DocumentName
                    If PrinterSettings IsNot Nothing Then doc.PrinterSettings = PrinterSettings
                    If PrintAction = System.Drawing.Printing.PrintAction.PrintToFile Then
                        doc.PrinterSettings.PrintToFile = True
                        doc.PrinterSettings.PrintFileName = PrintFileName.Replace("\"c, IO.Path.DirectorySeparatorChar)
                    End If
                    AddHandler doc.PrintPage, Sub(s, e) e.Graphics.DrawImage(image, e.MarginBounds.Location)
                    doc.Print()
                End Using
            End Using
        End Sub
    End Class

End Namespace
