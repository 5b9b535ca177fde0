' Stand-in for the VB6 compatibility library's Support module: only the members Lola calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        Private Const TwipsPerInch As Double = 1440

        Private Function ScreenDpi(ByVal horizontal As Boolean) As Double
            Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromHwnd(IntPtr.Zero)
                Return If(horizontal, g.DpiX, g.DpiY)
            End Using
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerInch / ScreenDpi(True)
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerInch / ScreenDpi(False)
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X * ScreenDpi(True) / TwipsPerInch
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y * ScreenDpi(False) / TwipsPerInch
        End Function

        ''' <summary>
        ''' The text of item Index, or "" past the last item, as in VB6.
        ''' </summary>
        Public Function GetItemString(ByVal LB As ComboBox, ByVal Index As Integer) As String
            If Index < 0 OrElse Index >= LB.Items.Count Then Return ""
            Return LB.GetItemText(LB.Items(Index))
        End Function

        Public Function TabLayout(ByVal ParamArray Args() As Object) As String
            Return String.Join(vbTab, Args)
        End Function

        ''' <summary>
        ''' VB6's Format for dates, with the tokens yy, dd, mm, hh and ss in either case. mm is the
        ''' month, or the minutes when the last token before it was hh.
        ''' </summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Dim value As Date = CDate(Expression)
            Dim result As New System.Text.StringBuilder
            Dim afterHour As Boolean = False
            Dim i As Integer = 0
            While i < Style.Length
                Dim token As String = Style.Substring(i, Math.Min(2, Style.Length - i)).ToLowerInvariant()
                Select Case token
                    Case "yy" : result.Append((value.Year Mod 100).ToString("00"))
                    Case "dd" : result.Append(value.Day.ToString("00"))
                    Case "mm" : result.Append(If(afterHour, value.Minute, value.Month).ToString("00"))
                    Case "hh" : result.Append(value.Hour.ToString("00"))
                    Case "ss" : result.Append(value.Second.ToString("00"))
                    Case Else
                        result.Append(Style(i))
                        i += 1
                        Continue While
                End Select
                afterHour = (token = "hh")
                i += 2
            End While
            Return result.ToString()
        End Function
    End Module
End Namespace
