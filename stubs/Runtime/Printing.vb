' Stand-in for the maker's framework: TELTANORSystem.TELTANORNetBase.InstaprintViewer (shows an instant
' printout of a document for printing) and TELTANORFormPrinter (prints a picture of a form).

Imports System.Drawing.Printing

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>Shows the lines of an instant printout in a window from which they can be printed.</summary>
    Public Class InstaprintViewer

        ''' <summary>
        ''' Shows the lines (fixed-pitch) in a window the user reads; where a printer is installed, its
        ''' Print button prints them.
        ''' </summary>
        Public Shared Sub DisplayInstaprint(ByVal lines As String())
            If lines Is Nothing Then Exit Sub
            Using dlg As New Form()
                dlg.Text = "Instaprint"
                dlg.Width = 900
                dlg.Height = 700
                Dim txtLines As New TextBox()
                txtLines.Multiline = True
                txtLines.ReadOnly = True
                txtLines.WordWrap = False
                txtLines.ScrollBars = ScrollBars.Both
                txtLines.Font = New Font(FontFamily.GenericMonospace, 9)
                txtLines.Dock = DockStyle.Fill
                txtLines.Text = String.Join(Environment.NewLine, lines)
                Dim pnlButtons As New FlowLayoutPanel()
                pnlButtons.FlowDirection = FlowDirection.RightToLeft
                pnlButtons.Dock = DockStyle.Bottom
                pnlButtons.AutoSize = True
                Dim btnClose As New Button()
                btnClose.Text = "Close"
                btnClose.DialogResult = DialogResult.Cancel
                Dim btnPrint As New Button()
                btnPrint.Text = "Print"
                btnPrint.Visible = PrinterSettings.InstalledPrinters.Count > 0
                AddHandler btnPrint.Click, Sub(sender As Object, e As EventArgs)
                                               Using doc As New InstaprintDocument(lines), pd As New PrintDialog()
                                                   pd.Document = doc
                                                   If pd.ShowDialog(dlg) = DialogResult.OK Then doc.Print()
                                               End Using
                                           End Sub
                pnlButtons.Controls.Add(btnClose)
                pnlButtons.Controls.Add(btnPrint)
                dlg.Controls.Add(txtLines)
                dlg.Controls.Add(pnlButtons)
                dlg.CancelButton = btnClose
                dlg.ActiveControl = btnClose
                dlg.ShowDialog()
            End Using
        End Sub

        ''' <summary>Prints lines in a fixed-pitch font, as many to a page as fit.</summary>
        Private Class InstaprintDocument
            Inherits PrintDocument

            Private ReadOnly _Lines As String()
            Private _Next As Integer
            Private ReadOnly _Font As New Font(FontFamily.GenericMonospace, 9)

            Public Sub New(ByVal lines As String())
                _Lines = lines
                Me.DocumentName = "Instaprint"
            End Sub

            Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
                _Next = 0
                MyBase.OnBeginPrint(e)
            End Sub

            Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
                MyBase.OnPrintPage(e)
                Dim y As Single = e.MarginBounds.Top
                Dim lineHeight As Single = _Font.GetHeight(e.Graphics)
                While _Next < _Lines.Length AndAlso y + lineHeight <= e.MarginBounds.Bottom
                    e.Graphics.DrawString(If(_Lines(_Next), ""), _Font, Brushes.Black, e.MarginBounds.Left, y)
                    y += lineHeight
                    _Next += 1
                End While
                e.HasMorePages = _Next < _Lines.Length
            End Sub
        End Class

    End Class

    ''' <summary>Prints a picture of a form.</summary>
    Public Class TELTANORFormPrinter

        ''' <summary>
        ''' Prints what the form shows. showPrintDialog lets the user choose the printer first;
        ''' fitToPage scales the picture to the printable area (else it prints at screen size).
        ''' </summary>
        Public Shared Sub PrintForm(ByVal theForm As Form, ByVal showPrintDialog As Boolean, ByVal fitToPage As Boolean)
            If theForm Is Nothing Then Exit Sub
            Dim bmp As New Bitmap(Math.Max(1, theForm.Width), Math.Max(1, theForm.Height))
            theForm.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            Using doc As New PrintDocument()
                doc.DocumentName = theForm.Text
                doc.DefaultPageSettings.Landscape = bmp.Width > bmp.Height
                AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                              Dim r As Rectangle = e.MarginBounds
                                              If fitToPage Then
                                                  Dim scale As Double = Math.Min(r.Width / bmp.Width, r.Height / bmp.Height)
                                                  If scale > 1 Then scale = 1
                                                  e.Graphics.DrawImage(bmp, r.Left, r.Top, CInt(bmp.Width * scale), CInt(bmp.Height * scale))
                                              Else
                                                  e.Graphics.DrawImage(bmp, r.Left, r.Top, bmp.Width, bmp.Height)
                                              End If
                                              e.HasMorePages = False
                                          End Sub
                Try
                    If showPrintDialog Then
                        Using dlg As New PrintDialog()
                            dlg.Document = doc
                            If dlg.ShowDialog(theForm) <> DialogResult.OK Then Exit Sub
                        End Using
                    End If
                    doc.Print()
                Catch ex As Exception
                    MessageBox.Show("The form could not be printed: " & ex.Message, theForm.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    bmp.Dispose()
                End Try
            End Using
        End Sub

    End Class

End Namespace
