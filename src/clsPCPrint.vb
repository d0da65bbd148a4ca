''' <summary>
''' Prints a block of text across as many pages as it needs, and can also send an image file to the
''' shell's print verb. OnBeginPrint supplies a default font when none is set. OnPrintPage then
''' draws, page by page, the part of the text that fits inside the margins. It tracks progress in
''' intCharsPrinted and resets it after the last page, so the same instance can print again.
''' </summary>
Public Class clsPCPrint
    Inherits System.Drawing.Printing.PrintDocument

    Private _font As System.Drawing.Font
    Private _text As String
    ''' <summary>
    ''' Offset into _text where the next page starts; it carries over between OnPrintPage calls
    ''' within one print job.
    ''' </summary>
    Private intCharsPrinted As Integer

    Public Property TextToPrint() As String
        Get
            Return _text
        End Get
        Set(ByVal Value As String)
            _text = Value
        End Set
    End Property

    Public Property PrinterFont() As System.Drawing.Font
        Get
            Return Me._font
        End Get
        Set(ByVal Value As System.Drawing.Font)
            Me._font = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        ' Printer just setup
        _text = String.Empty
    End Sub

    Public Sub New(ByVal str As System.String)
        MyBase.New()
        _text = str
    End Sub

    Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnBeginPrint(e)
        If (_font Is Nothing) Then
            ' don't have one selected
            ' so pick 10 pt Times New Roman
            ' Note that printing is done in points not pixels
            _font = New System.Drawing.Font("Times New Roman", 10)
        End If
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        MyBase.OnPrintPage(e)

        Dim intCharsFitted, intLinesFitted As Integer
        Dim Height, Width, pageX, pageY As Integer

        With MyBase.DefaultPageSettings
            Height = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            Width = .PaperSize.Width - .Margins.Left - .Margins.Right
            pageX = .Margins.Left
            pageY = .Margins.Top
        End With

        ' Swaps the printable width and height so the area matches the rotated page, e.g. 650 by
        ' 900 becomes 900 by 650.
        If MyBase.DefaultPageSettings.Landscape = True Then
            Dim delta As Integer = Height
            Height = Width
            Width = delta
        End If

        Dim rect As New System.Drawing.RectangleF(pageX, pageY, Width, Height)
        ' LineLimit keeps only whole lines, so a last line that fits only partly is left for the
        ' next page, and MeasureString counts the same characters that DrawString shows.
        Dim stringFormat As New System.Drawing.StringFormat(StringFormatFlags.LineLimit)
        ' Each page starts where the one before stopped.
        Dim strPageText As String = _text.Substring(intCharsPrinted)
        e.Graphics.MeasureString(strPageText, PrinterFont, New System.Drawing.SizeF(Width, Height), stringFormat, intCharsFitted, intLinesFitted)
        e.Graphics.DrawString(strPageText, PrinterFont, System.Drawing.Brushes.Black, rect, stringFormat)
        intCharsPrinted += intCharsFitted
        ' Empty text gives zero fitted characters and a single blank page.
        If intCharsPrinted < _text.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            intCharsPrinted = 0
        End If

    End Sub

    Public Function RemoveZeros(ByVal value As Integer) As Integer
        Select Case value
            ' 0 returns 1; every other value, negatives included, comes back unchanged.
            Case 0
                Return 1
            Case Else
                Return value
        End Select
    End Function

    Public Sub PrintImageFile(ByVal strFileName As String)
        If IO.File.Exists(strFileName) Then
            Dim psi As System.Diagnostics.ProcessStartInfo

            psi = New System.Diagnostics.ProcessStartInfo

            ' The print verb hands the file to whatever application the shell associates with its
            ' type, with its window hidden.
            psi.Verb = "print"
            psi.WindowStyle = ProcessWindowStyle.Hidden
            psi.FileName = strFileName
            psi.UseShellExecute = True
            Dim prcPrint As System.Diagnostics.Process = System.Diagnostics.Process.Start(psi)
            ' The shell gives no process when a viewer already running takes the file.
            If prcPrint IsNot Nothing Then prcPrint.Dispose()
        Else
            MessageBox.Show("File '" & strFileName & "' does not exist. Unable to print.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
End Class
