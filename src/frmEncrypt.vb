Option Explicit On
Public Class frmEncrypt

    ''' <summary>
    ''' Validates the card number, expiration date and security code typed into the form. It packs
    ''' their digits into one 24-digit string and writes a 48-character digit string to txtOut. Any
    ''' failed check shows a message box and exits before txtOut is changed.
    ''' </summary>
    Private Sub btnEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypt.Click
        Dim strCC As String = txtCC.Text
        Dim strData As String = txtData.Text
        Dim strCode As String = txtCode.Text
        Dim strOut As String

        Dim strCCNumber As String
        Dim strExpirationDate As String

        Dim StringCount As Short
        ' Starts empty so the loop at the end can build the result purely by appending.
        Dim strRandom As String = ""


        ' And does not short-circuit, so both fields are always tested; an empty card or date text
        ' goes straight to the Else message.
        If strCC <> "" And strData <> "" Then

            ' get key
            Dim L1 As String
            Dim L2 As String
            Dim L3 As String
            Dim L4 As String
            Dim L5 As String
            Dim L6 As String
            Dim L7 As String
            Dim L8 As String
            Dim L9 As String
            Dim L10 As String
            Dim L11 As String
            Dim L12 As String
            Dim L13 As String
            Dim L14 As String
            Dim L15 As String
            Dim L16 As String
            Dim L17 As String
            Dim L18 As String
            Dim L19 As String
            Dim L20 As String
            Dim L21 As String
            Dim L22 As String
            Dim L23 As String
            Dim L24 As String

            ' Every character code is multiplied by this factor before its digits are reshuffled.
            Dim Key As Short
            Dim strSecurityCode As String

            strCCNumber = ""
            strExpirationDate = ""
            strSecurityCode = ""
            strOut = ""

            ' input variables
            ' strCCNumber is credit card number (will add trailing zero to American Express if necessary)
            ' strData is expiration date (will ignore slashes, if present) in the form 12/09 or 1209
            ' strCode is security code (3 or 4 digits long on the back of the credit card)
            ' strOut is a string of numbers for the Paradox field RecoverString
            Dim i As Short
            ' Keeps only the characters 0-9, so the dashes in "4111-1111-1111-1111" are dropped
            ' before the length checks.
            For i = 1 To strCC.Length
                If Asc(Mid$(strCC, i, 1)) >= Asc("0") And Asc(Mid$(strCC, i, 1)) <= Asc("9") Then
                    strCCNumber = strCCNumber & Mid$(strCC, i, 1)
                End If
            Next

            ' A 15-digit number beginning with 3 is padded to 16 digits with a trailing zero. Any
            ' length other than 16 is rejected, so from here on strCCNumber always has 16 digits.
            If strCCNumber.Length = 15 And Microsoft.VisualBasic.Left(strCCNumber, 1) = "3" Then
                strCCNumber = strCCNumber & "0"
            ElseIf Not strCCNumber.Length = 16 Then
                MessageBox.Show("Invalid card number or security code.", "Encrypt", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' verify date
            If txtData.Text.Length < 4 Then
                MessageBox.Show("Invalid date.", "Encrypt", MessageBoxButtons.OK)
                Exit Sub
            End If
            If Val(Microsoft.VisualBasic.Left(txtData.Text, 2)) > 12 Then
                MessageBox.Show("Invalid date, month is greater than 12.", "Encrypt", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Only Case 16 can be reached after the padding above.
            Select Case strCCNumber.Length
                Case 16
                    ' A 16-digit number starting with 3 and ending in 0 takes the padded-number
                    ' path and needs a 4-character code; numbers starting with 4, 5 or 6 need 3.
                    ' The length tested is that of the raw code text, before non-digits are
                    ' stripped.
                    If Microsoft.VisualBasic.Left(strCCNumber, 1) = "3" And Microsoft.VisualBasic.Right(strCCNumber, 1) = "0" Then
                        If strCode.Length <> 4 Then
                            MessageBox.Show("Invalid security code.", "Encrypt", MessageBoxButtons.OK)
                            Exit Sub
                        End If
                    ElseIf Microsoft.VisualBasic.Left(strCCNumber, 1) = "4" Or Microsoft.VisualBasic.Left(strCCNumber, 1) = "5" Or Microsoft.VisualBasic.Left(strCCNumber, 1) = "6" Then
                        If strCode.Length <> 3 Then
                            MessageBox.Show("Invalid security code.", "Encrypt", MessageBoxButtons.OK)
                            Exit Sub
                        End If
                    Else
                        MessageBox.Show("Invalid card number.", "Encrypt", MessageBoxButtons.OK)
                        Exit Sub
                    End If
            End Select

            ' "12/09" becomes "1209".
            For i = 1 To strData.Length
                If Asc(Mid(strData, i, 1)) >= Asc("0") And Asc(Mid(strData, i, 1)) <= Asc("9") Then
                    strExpirationDate = strExpirationDate & Mid$(strData, i, 1)
                End If
            Next

            For i = 1 To strCode.Length
                If Asc(Mid$(strCode, i, 1)) >= Asc("0") And Asc(Mid$(strCode, i, 1)) <= Asc("9") Then
                    strSecurityCode = strSecurityCode + Mid$(strCode, i, 1)
                End If
            Next
            ' Pads a 3-digit code to 4 so both code lengths give the same width.
            If strSecurityCode.Length = 3 Then
                strSecurityCode = strSecurityCode & "0"
            End If

            ' With a 4-digit date and a 4-digit code this is 16 + 4 + 4 = 24 digits, the count the
            ' block below reads.
            strOut = strCCNumber & strExpirationDate & strSecurityCode
            Key = 3
            ' If strOut is shorter than 24, Mid$ past its end returns an empty string and Asc of
            ' that throws, which lands in the Catch. Characters after position 24 are ignored.
            Try

                ' A digit has character code 48 to 57, so each product is 144 to 171 and always
                ' has three characters; '4' gives 52 * 3 = 156.
                L1 = (Key * Asc(Mid$(strOut, 1, 1))).ToString
                L2 = (Key * Asc(Mid$(strOut, 2, 1))).ToString
                L3 = (Key * Asc(Mid$(strOut, 3, 1))).ToString
                L4 = (Key * Asc(Mid$(strOut, 4, 1))).ToString
                L5 = (Key * Asc(Mid$(strOut, 5, 1))).ToString
                L6 = (Key * Asc(Mid$(strOut, 6, 1))).ToString
                L7 = (Key * Asc(Mid$(strOut, 7, 1))).ToString
                L8 = (Key * Asc(Mid$(strOut, 8, 1))).ToString
                L9 = (Key * Asc(Mid$(strOut, 9, 1))).ToString
                L10 = (Key * Asc(Mid$(strOut, 10, 1))).ToString
                L11 = (Key * Asc(Mid$(strOut, 11, 1))).ToString
                L12 = (Key * Asc(Mid$(strOut, 12, 1))).ToString
                L13 = (Key * Asc(Mid$(strOut, 13, 1))).ToString
                L14 = (Key * Asc(Mid$(strOut, 14, 1))).ToString
                L15 = (Key * Asc(Mid$(strOut, 15, 1))).ToString
                L16 = (Key * Asc(Mid$(strOut, 16, 1))).ToString
                L17 = (Key * Asc(Mid$(strOut, 17, 1))).ToString
                L18 = (Key * Asc(Mid$(strOut, 18, 1))).ToString
                L19 = (Key * Asc(Mid$(strOut, 19, 1))).ToString
                L20 = (Key * Asc(Mid$(strOut, 20, 1))).ToString
                L21 = (Key * Asc(Mid$(strOut, 21, 1))).ToString
                L22 = (Key * Asc(Mid$(strOut, 22, 1))).ToString
                L23 = (Key * Asc(Mid$(strOut, 23, 1))).ToString
                L24 = (Key * Asc(Mid$(strOut, 24, 1))).ToString
            Catch ex As Exception
                MessageBox.Show("Invalid data.", "Encrypt", MessageBoxButtons.OK)
                Exit Sub
            End Try

            ' The first pass takes the third (units) character of each product and the second pass
            ' takes the second (tens) character, giving 48 characters; the hundreds digit, always
            ' 1, is dropped. Products are taken in the order 6-10, 1-5, 16-20, 11-15, 24, 22, 23,
            ' 21. For '4' (156), its slot gets 6 in the first half and 5 in the second. The ten
            ' possible last-two-digit pairs (44, 47, ... 71) all differ, so each input digit stays
            ' recoverable from its pair.
            For StringCount = 3 To 2 Step -1
                strRandom = strRandom & Mid$(L6, StringCount, 1)
                strRandom = strRandom & Mid$(L7, StringCount, 1)
                strRandom = strRandom & Mid$(L8, StringCount, 1)
                strRandom = strRandom & Mid$(L9, StringCount, 1)
                strRandom = strRandom & Mid$(L10, StringCount, 1)
                strRandom = strRandom & Mid$(L1, StringCount, 1)
                strRandom = strRandom & Mid$(L2, StringCount, 1)
                strRandom = strRandom & Mid$(L3, StringCount, 1)
                strRandom = strRandom & Mid$(L4, StringCount, 1)
                strRandom = strRandom & Mid$(L5, StringCount, 1)
                strRandom = strRandom & Mid$(L16, StringCount, 1)
                strRandom = strRandom & Mid$(L17, StringCount, 1)
                strRandom = strRandom & Mid$(L18, StringCount, 1)
                strRandom = strRandom & Mid$(L19, StringCount, 1)
                strRandom = strRandom & Mid$(L20, StringCount, 1)
                strRandom = strRandom & Mid$(L11, StringCount, 1)
                strRandom = strRandom & Mid$(L12, StringCount, 1)
                strRandom = strRandom & Mid$(L13, StringCount, 1)
                strRandom = strRandom & Mid$(L14, StringCount, 1)
                strRandom = strRandom & Mid$(L15, StringCount, 1)
                strRandom = strRandom & Mid$(L24, StringCount, 1)
                strRandom = strRandom & Mid$(L22, StringCount, 1)
                strRandom = strRandom & Mid$(L23, StringCount, 1)
                strRandom = strRandom & Mid$(L21, StringCount, 1)
            Next
        Else
            MessageBox.Show("Invalid card number or date.", "Encrypt", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' The button is disabled and the placeholder repainted with Refresh because the sleep
        ' below blocks the UI thread, so no normal repaint happens until it ends.
        btnEncrypt.Enabled = False
        txtOut.Text = "Please Wait"
        txtOut.Refresh()
        WAIT(5000)
        txtOut.Text = strRandom
        btnEncrypt.Enabled = True

    End Sub

    ''' <summary>
    ''' Suspends the calling thread for the given milliseconds; called from the click handler, it
    ''' freezes the form for that time.
    ''' </summary>
    Sub WAIT(ByVal intMilliSeconds As Integer)
        System.Threading.Thread.Sleep(intMilliSeconds)
    End Sub

    Private Sub frmEncrypt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sets the window caption when the form first loads.
        Me.Text = "Credit Card Encryption for Oblavio, Inc."
    End Sub
End Class
