' Runs an on-screen keyboard dialog that builds a string in TxtMainLetter from button clicks and
' returns it through the shared DataKeyBord variable. Each letter button appends its own current
' caption, so ChangeLange decides what every letter key types. TL holds the active layout: 0 gives
' Arabic captions, 1 gives English captions, and BtnEng flips between them. On load,
' currentLanguage picks the starting layout and DataKeyBordEn decides whether the letter keys can
' be used at all. OK stores the typed text in DataKeyBord, while the close button or Escape stores
' an empty string, so the caller reads DataKeyBord after the form closes.
Imports Classes
Public Class FrmKeyBored

    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    Dim Ob(1) As Object
    ''' <summary>
    ''' Active layout flag read by ChangeLange. It starts at 0, so any currentLanguage other than
    ''' the two exact strings checked on load opens the Arabic captions.
    ''' </summary>
    Dim TL As Integer = 0

    Private Sub FrmKeyBored_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If currentLanguage = "ar-Sa" Then
            TL = 0
        ElseIf currentLanguage = "en-Us" Then
            TL = 1
        End If
        ' Applies the captions for the chosen layout before the first click, because the letter
        ' handlers type whatever caption a button shows.
        ChangeLange()
        ' DataKeyBordEn = 0 locks the letter keys, the space bar and the layout toggle. The digit
        ' keys, Del, OK and close stay usable, which limits input to digits. A value of 1 unlocks
        ' the locked keys, and any other value keeps the designer's enabled states.
        If DataKeyBordEn = 0 Then
            A.Enabled = False
            B.Enabled = False
            C.Enabled = False
            D.Enabled = False
            EI.Enabled = False
            F.Enabled = False
            G.Enabled = False
            H.Enabled = False
            I.Enabled = False
            G.Enabled = False
            K.Enabled = False
            L.Enabled = False
            M.Enabled = False
            N.Enabled = False
            O.Enabled = False
            P.Enabled = False
            Q.Enabled = False
            R.Enabled = False
            S.Enabled = False
            T.Enabled = False
            U.Enabled = False
            J.Enabled = False
            W.Enabled = False
            X.Enabled = False
            Y.Enabled = False
            Z.Enabled = False
            TH.Enabled = False
            ZI.Enabled = False
            CH.Enabled = False
            KI.Enabled = False
            DI.Enabled = False
            GI.Enabled = False
            TI.Enabled = False
            WI.Enabled = False
            CPACEF.Enabled = False
            BtnEng.Enabled = False
        ElseIf DataKeyBordEn = 1 Then
            A.Enabled = True
            B.Enabled = True
            C.Enabled = True
            D.Enabled = True
            EI.Enabled = True
            F.Enabled = True
            G.Enabled = True
            H.Enabled = True
            I.Enabled = True
            G.Enabled = True
            K.Enabled = True
            L.Enabled = True
            M.Enabled = True
            N.Enabled = True
            O.Enabled = True
            P.Enabled = True
            Q.Enabled = True
            R.Enabled = True
            S.Enabled = True
            T.Enabled = True
            U.Enabled = True
            J.Enabled = True
            W.Enabled = True
            X.Enabled = True
            Y.Enabled = True
            Z.Enabled = True
            TH.Enabled = True
            ZI.Enabled = True
            CH.Enabled = True
            KI.Enabled = True
            DI.Enabled = True
            GI.Enabled = True
            TI.Enabled = True
            WI.Enabled = True
            CPACEF.Enabled = True
            BtnEng.Enabled = True
        End If


    End Sub

    Protected Overrides Function ProcessCmdKey( _
        ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Escape cancels the same way as BtnClose: the result is cleared before closing, so the
        ' caller sees an empty string.
        If keyData = Keys.Escape Then
            DataKeyBord = ""
            Me.Close()
        End If
        ' Returning False reports the key as unhandled, so keys other than Escape still reach the
        ' focused control normally.
        Return False
    End Function
    ''' <summary>
    ''' Digit keys append their own caption, and ChangeLange never changes it, so they type the same
    ''' digit in both layouts. Beep gives audible feedback for each press, as in every key handler
    ''' here.
    ''' </summary>
    Private Sub C9_Click(sender As Object, e As EventArgs) Handles C9.Click
        TxtMainLetter.Text = TxtMainLetter.Text + C9.Text
        Beep()
    End Sub

    Private Sub C8_Click(sender As Object, e As EventArgs) Handles C8.Click
        TxtMainLetter.Text = TxtMainLetter.Text + C8.Text
        Beep()
    End Sub

    Private Sub C7_Click(sender As Object, e As EventArgs) Handles C7.Click
        TxtMainLetter.Text = TxtMainLetter.Text + C7.Text
        Beep()
    End Sub

    Private Sub C6_Click(sender As Object, e As EventArgs) Handles C6.Click
        TxtMainLetter.Text = TxtMainLetter.Text + C6.Text
        Beep()
    End Sub

    Private Sub C5_Click(sender As Object, e As EventArgs) Handles C5.Click
        TxtMainLetter.Text = TxtMainLetter.Text + C5.Text
        Beep()
    End Sub

    Private Sub C4_Click(sender As Object, e As EventArgs) Handles C4.Click
        TxtMainLetter.Text = TxtMainLetter.Text + C4.Text
        Beep()
    End Sub

    Private Sub C3_Click(sender As Object, e As EventArgs) Handles C3.Click
        TxtMainLetter.Text = TxtMainLetter.Text + C3.Text
        Beep()
    End Sub

    Private Sub C2_Click(sender As Object, e As EventArgs) Handles C2.Click
        TxtMainLetter.Text = TxtMainLetter.Text + C2.Text
        Beep()
    End Sub

    Private Sub C1_Click(sender As Object, e As EventArgs) Handles C1.Click
        TxtMainLetter.Text = TxtMainLetter.Text + C1.Text
        Beep()
    End Sub

    Private Sub C0_Click(sender As Object, e As EventArgs) Handles C0.Click
        TxtMainLetter.Text = TxtMainLetter.Text + C0.Text
        Beep()
    End Sub

    Private Sub CC_Click(sender As Object, e As EventArgs) Handles CC.Click
        ' With text comparison, an empty string sorts below a space, so empty text takes this
        ' branch and stays unchanged: Mid("", 1, 0) gives "". This avoids handing Mid a negative
        ' length. Text that starts with a character below a space also lands here and is left as
        ' it is.
        If TxtMainLetter.Text < " " Then
            TxtMainLetter.Text = Mid(TxtMainLetter.Text, 1, Len(TxtMainLetter.Text) - 1 + 1)
        Else
            ' Drops the last character. For example, "abc" has length 3, so Mid("abc", 1, 2) gives
            ' "ab". The Arabic caption of B is the two-character "لا", so removing it takes two
            ' presses.
            TxtMainLetter.Text = Mid(TxtMainLetter.Text, 1, Len(TxtMainLetter.Text) - 1)
        End If
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        ' Cancel path: clearing DataKeyBord tells the caller that nothing was entered.
        DataKeyBord = ""
        Me.Close()
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' Commits the text exactly as typed, without trimming. An empty box yields the same empty
        ' string as cancelling, so the caller cannot tell the two apart.
        DataKeyBord = TxtMainLetter.Text
        Me.Close()
    End Sub

    Private Sub FrmKeyBored_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub

    ''' <summary>
    ''' Enter in the text box only moves focus to BtnOk when the trimmed text is non-blank. OK still
    ''' has to be pressed to commit. Blank or whitespace-only text leaves focus in the box.
    ''' </summary>
    Private Sub TxtTableNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtMainLetter.KeyUp
        ' Any runtime error in this handler skips to the next statement instead of being raised.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtMainLetter.Text.Trim <> "" Then

                    BtnOk.Focus()
                Else
                End If
        End Select

    End Sub

    Private Sub TxtTableNo_TextChanged(sender As Object, e As EventArgs) Handles TxtMainLetter.TextChanged

    End Sub

    Private Sub CPACE_Click(sender As Object, e As EventArgs) Handles CPACEF.Click
        ' Appends a literal space rather than the caption, because the caption is a word in both
        ' layouts ("Space" or its Arabic label).
        TxtMainLetter.Text = TxtMainLetter.Text + " "
        Beep()
    End Sub

    ''' <summary>
    ''' Letter keys append the caption ChangeLange gave them, so this one handler types Arabic or
    ''' English depending on TL.
    ''' </summary>
    Private Sub Q_Click(sender As Object, e As EventArgs) Handles Q.Click
        TxtMainLetter.Text = TxtMainLetter.Text + Q.Text
        Beep()
    End Sub

    Private Sub W_Click(sender As Object, e As EventArgs) Handles W.Click
        TxtMainLetter.Text = TxtMainLetter.Text + W.Text
        Beep()
    End Sub

    Private Sub CH_Click(sender As Object, e As EventArgs) Handles CH.Click
        TxtMainLetter.Text = TxtMainLetter.Text + CH.Text
        Beep()
    End Sub

    Private Sub ZI_Click(sender As Object, e As EventArgs) Handles ZI.Click
        TxtMainLetter.Text = TxtMainLetter.Text + ZI.Text
        Beep()
    End Sub

    Private Sub WI_Click(sender As Object, e As EventArgs) Handles WI.Click
        TxtMainLetter.Text = TxtMainLetter.Text + WI.Text
        Beep()
    End Sub

    Private Sub M_Click(sender As Object, e As EventArgs) Handles M.Click
        TxtMainLetter.Text = TxtMainLetter.Text + M.Text
        Beep()
    End Sub

    Private Sub N_Click(sender As Object, e As EventArgs) Handles N.Click
        TxtMainLetter.Text = TxtMainLetter.Text + N.Text
        Beep()
    End Sub

    Private Sub B_Click(sender As Object, e As EventArgs) Handles B.Click
        TxtMainLetter.Text = TxtMainLetter.Text + B.Text
        Beep()
    End Sub

    Private Sub C_Click(sender As Object, e As EventArgs) Handles C.Click
        TxtMainLetter.Text = TxtMainLetter.Text + C.Text
        Beep()
    End Sub

    Private Sub X_Click(sender As Object, e As EventArgs) Handles X.Click
        TxtMainLetter.Text = TxtMainLetter.Text + X.Text
        Beep()
    End Sub

    Private Sub Z_Click(sender As Object, e As EventArgs) Handles Z.Click
        TxtMainLetter.Text = TxtMainLetter.Text + Z.Text
        Beep()
    End Sub

    Private Sub TI_Click(sender As Object, e As EventArgs) Handles TI.Click
        TxtMainLetter.Text = TxtMainLetter.Text + TI.Text
        Beep()
    End Sub

    Private Sub DI_Click(sender As Object, e As EventArgs) Handles DI.Click
        TxtMainLetter.Text = TxtMainLetter.Text + DI.Text
        Beep()
    End Sub

    ''' <summary>
    ''' Button names do not match what they type: A types "ش" in the Arabic layout and "s" in the
    ''' English one. Check ChangeLange before editing any key.
    ''' </summary>
    Private Sub A_Click(sender As Object, e As EventArgs) Handles A.Click
        TxtMainLetter.Text = TxtMainLetter.Text + A.Text
        Beep()
    End Sub

    Private Sub S_Click(sender As Object, e As EventArgs) Handles S.Click
        TxtMainLetter.Text = TxtMainLetter.Text + S.Text
        Beep()
    End Sub

    Private Sub D_Click(sender As Object, e As EventArgs) Handles D.Click
        TxtMainLetter.Text = TxtMainLetter.Text + D.Text
        Beep()
    End Sub

    Private Sub F_Click(sender As Object, e As EventArgs) Handles F.Click
        TxtMainLetter.Text = TxtMainLetter.Text + F.Text
        Beep()
    End Sub

    Private Sub G_Click(sender As Object, e As EventArgs) Handles G.Click
        TxtMainLetter.Text = TxtMainLetter.Text + G.Text
        Beep()
    End Sub

    Private Sub H_Click(sender As Object, e As EventArgs) Handles H.Click
        TxtMainLetter.Text = TxtMainLetter.Text + H.Text
        Beep()
    End Sub

    Private Sub J_Click(sender As Object, e As EventArgs) Handles J.Click
        TxtMainLetter.Text = TxtMainLetter.Text + J.Text
        Beep()
    End Sub

    Private Sub K_Click(sender As Object, e As EventArgs) Handles K.Click
        TxtMainLetter.Text = TxtMainLetter.Text + K.Text
        Beep()
    End Sub

    Private Sub L_Click(sender As Object, e As EventArgs) Handles L.Click
        TxtMainLetter.Text = TxtMainLetter.Text + L.Text
        Beep()
    End Sub

    Private Sub KI_Click(sender As Object, e As EventArgs) Handles KI.Click
        TxtMainLetter.Text = TxtMainLetter.Text + KI.Text
        Beep()
    End Sub

    Private Sub GI_Click(sender As Object, e As EventArgs) Handles GI.Click
        TxtMainLetter.Text = TxtMainLetter.Text + GI.Text
        Beep()
    End Sub

    Private Sub P_Click(sender As Object, e As EventArgs) Handles P.Click
        TxtMainLetter.Text = TxtMainLetter.Text + P.Text
        Beep()
    End Sub

    Private Sub O_Click(sender As Object, e As EventArgs) Handles O.Click
        TxtMainLetter.Text = TxtMainLetter.Text + O.Text
        Beep()
    End Sub

    Private Sub I_Click(sender As Object, e As EventArgs) Handles I.Click
        TxtMainLetter.Text = TxtMainLetter.Text + I.Text
        Beep()
    End Sub

    Private Sub U_Click(sender As Object, e As EventArgs) Handles U.Click
        TxtMainLetter.Text = TxtMainLetter.Text + U.Text
        Beep()
    End Sub

    Private Sub Y_Click(sender As Object, e As EventArgs) Handles Y.Click
        TxtMainLetter.Text = TxtMainLetter.Text + Y.Text
        Beep()
    End Sub

    Private Sub T_Click(sender As Object, e As EventArgs) Handles T.Click
        TxtMainLetter.Text = TxtMainLetter.Text + T.Text
        Beep()
    End Sub

    Private Sub R_Click(sender As Object, e As EventArgs) Handles R.Click
        TxtMainLetter.Text = TxtMainLetter.Text + R.Text
        Beep()
    End Sub

    Private Sub EI_Click(sender As Object, e As EventArgs) Handles EI.Click
        TxtMainLetter.Text = TxtMainLetter.Text + EI.Text
        Beep()
    End Sub

    Private Sub TH_Click(sender As Object, e As EventArgs) Handles TH.Click
        TxtMainLetter.Text = TxtMainLetter.Text + TH.Text
        Beep()
    End Sub

    Private Sub BtnEng_Click(sender As Object, e As EventArgs) Handles BtnEng.Click
        ' Flips TL between 0 and 1, then relabels every key. Text already typed is kept, so one
        ' entry can mix both scripts.
        If TL = 0 Then
            TL = 1
        Else
            TL = 0
        End If
        ChangeLange()
    End Sub
    ''' <summary>
    ''' Sets the captions of the letter keys and of the control buttons for the layout in TL. Only 0
    ''' and 1 are handled, and other values leave every caption as it is. BtnEng always shows the
    ''' name of the other layout, the one a click switches to.
    ''' </summary>
    Public Sub ChangeLange()
        If TL = 1 Then

            BtnClose.Text = "Exit ESC"
            CC.Text = "Del"
            BtnEng.Text = "عربي"
            CPACEF.Text = "Space"
            BtnOk.Text = "Enter"

            ' Each button holds one pair of captions across the two branches. For example, G is
            ' "h" here and "ل" below, and L is ";" here and "م" below, so punctuation and letters
            ' share the same keys.
            A.Text = "s"
            B.Text = "b"
            C.Text = "v"
            D.Text = "f"
            EI.Text = "e"
            F.Text = "g"
            G.Text = "h"
            H.Text = "j"
            I.Text = "i"
            J.Text = "k"
            K.Text = "l"
            L.Text = ";"
            M.Text = "m"
            N.Text = "n"
            O.Text = "o"
            P.Text = "p"
            Q.Text = "q"
            R.Text = "r"
            S.Text = "d"
            T.Text = "t"
            U.Text = "u"
            W.Text = "w"
            X.Text = "c"
            Y.Text = "y"
            Z.Text = "x"
            TH.Text = "~"
            ZI.Text = "."
            CH.Text = "/"
            KI.Text = "]"
            DI.Text = "a"
            GI.Text = "["
            TI.Text = "z"
            WI.Text = ","
        ElseIf TL = 0 Then

            ' The Del, Space, Enter and close buttons are relabeled as well, so the whole dialog
            ' matches the layout, while their handlers behave the same in both.
            BtnClose.Text = "خروج Esc"
            CC.Text = "مسح"
            BtnEng.Text = "Eng"
            CPACEF.Text = "مســـافة"
            BtnOk.Text = "إدراج"

            A.Text = "ش"
            ' This caption is two characters, so one press of B appends both of them to the text.
            B.Text = "لا"
            C.Text = "ؤ"
            D.Text = "ي"
            EI.Text = "ث"
            F.Text = "ب"
            G.Text = "ل"
            H.Text = "ا"
            I.Text = "ه"
            J.Text = "ت"
            K.Text = "ن"
            L.Text = "م"
            M.Text = "ر"
            N.Text = "ى"
            O.Text = "خ"
            P.Text = "ح"
            Q.Text = "ض"
            R.Text = "ق"
            S.Text = "س"
            T.Text = "ف"
            U.Text = "ع"
            W.Text = "ص"
            X.Text = "ء"
            Y.Text = "غ"
            Z.Text = "ئ"
            TH.Text = "ذ"
            ZI.Text = "ز"
            CH.Text = "ظ"
            KI.Text = "ك"
            DI.Text = "د"
            GI.Text = "ج"
            TI.Text = "ط"
            WI.Text = "و"
        End If
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub


End Class
