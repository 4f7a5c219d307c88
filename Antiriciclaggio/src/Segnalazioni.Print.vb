Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Partial Public Class Segnalazioni
    Inherits System.Windows.Forms.Form
    Implements ISupportPrint

    Private Structure CHARRANGE 'Define the range of characters that are passed to RTF control
        Public cpMin As Integer 'Start
        Public cpMax As Integer 'End
    End Structure

    Private Structure RECT ' Defines a rectangular area on a page 
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    Private Structure FORMATRANGE 'Contains the info for the print text process
        Public hdc As IntPtr 'A handle of the destination device
        Public hdcTarget As IntPtr 'A handle of the target device
        Public rc As RECT  'The printable area of a page
        Public rcPage As RECT ' The entire area of a page
        Public chrg As CHARRANGE 'A range of characters to be printed
    End Structure


    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try : StartPosInRTFBox = Print(StartPosInRTFBox, StopPosInRTFBox, e)
            ' Print has already moved StartPosInRTFBox to the first character that did not fit, so
            ' reaching StopPosInRTFBox means the text or page range is done.
            If StartPosInRTFBox < StopPosInRTFBox Then : e.HasMorePages = True
            Else : e.HasMorePages = False : End If
        Catch ex As Exception
            Dim Errore As New Errore : Errore.ex = ex : Errore.ShowDialog()
        End Try
    End Sub


    ''' <summary>
    ''' Formats one page from StartPosInRTFBox, or in page-range mode first measures and skips pages
    ''' before FromPage. It advances StartPosInRTFBox and PageCounter as it goes.
    ''' </summary>
    Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        '(see class level variables to alter the operation of this function)
        'Initialize the output paramter
        Dim NextCharPosition As Integer
        Try
            Do
                Dim chrg As New CHARRANGE
                chrg.cpMin = StartPosInRTFBox 'Tell richtextbox which character is the first to print
                chrg.cpMax = StopPosInRTFBox ' and also the last
                Dim rc As New RECT
                rc.Top = (e.MarginBounds.Top * AnInch) 'Set outline of paintarea
                rc.Bottom = (e.MarginBounds.Bottom * AnInch)
                rc.Left = (e.MarginBounds.Left * AnInch)
                rc.Right = (e.MarginBounds.Right * AnInch)

                ' The hdc must be released after each pass, because the Graphics cannot be used
                ' while its hdc is held.
                Dim hdc As IntPtr = e.Graphics.GetHdc() 'Heredit the toolbox of the window

                Dim fmtRng As New FORMATRANGE
                With fmtRng
                    .chrg = chrg
                    .hdc = hdc 'Meassure the text before printing
                    .hdcTarget = hdc 'Meassure text before printing
                    .rc = rc
                    .rcPage = rc
                End With

                Dim res As IntPtr = IntPtr.Zero 'Value used to store output of sendmess.

                Dim wpar As New IntPtr(1)
                Dim lpar As New IntPtr(0)
                '=========================================================================================
                If SomePagesActive Then
                    ' Pages before FromPage are only measured (wParam 0), and the loop keeps going
                    ' so they are skipped within a single PrintPage event.
                    If PageCounter < FromPage Then
                        wpar = 0
                        Loopmore = True
                    Else
                        wpar = 1
                        Loopmore = False
                    End If

                    If PageCounter = FromPage Then
                        ' EM_FORMATRANGE with a zero lParam frees the control's cached formatting
                        ' information.
                        Dim dummy As IntPtr = SendMessage(RichTextBox1.Handle, 1081, IntPtr.Zero, IntPtr.Zero)
                    End If
                End If
                '==========================================================================================
                lpar = Marshal.AllocCoTaskMem(Marshal.SizeOf(fmtRng)) 'Get space in memory
                Marshal.StructureToPtr(fmtRng, lpar, False) ' Shift info to the allocated memory
                ' Message 1081 is EM_FORMATRANGE. It returns the index of the first character that
                ' did not fit, which becomes the next page's start.
                res = SendMessage(RichTextBox1.Handle, 1081, wpar, lpar) 'Send the message to RTF controll and store the returnvalue in res
                ' SendMessage is synchronous, so the buffer is no longer in use here.
                Marshal.FreeCoTaskMem(lpar) 'Free the memory allocated
                e.Graphics.ReleaseHdc(hdc) ' Release the device context heredit with getHdc()
                'Return last + 1 character printed
                '====================================================================================
                NextCharPosition = res.ToInt32
                StartPosInRTFBox = NextCharPosition
                If SomePagesActive Then
                    ' After ToPage, start equals stop, so PrintPage reports no more pages.
                    If PageCounter = ToPage Then StopPosInRTFBox = NextCharPosition '(setthis in the calling module to specified value)
                End If
                PageCounter += 1
            Loop While Loopmore
            Return NextCharPosition
        Catch ex As Exception
            Dim Errore As New Errore : Errore.ex = ex : Errore.ShowDialog()
            Return StopPosInRTFBox
        End Try
    End Function

End Class
