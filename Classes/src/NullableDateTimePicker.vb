''' <summary>
''' Provides a date entry that may be left blank: a masked text box holds the text, and a button
''' opens a modal popup calendar. Value and HasDate re-parse the box's text on every read through
''' ParseDateText, which returns Nothing for any text that is not a complete, real year/month/day
''' date. LastValidText tracks the latest text that parsed, or blank. When focus leaves or Enter is
''' pressed, invalid text beeps and reverts to it. The nested Calendar form writes its choice back
''' through Value, which formats the text and updates LastValidText.
''' </summary>
Public Class NullableDateTimePicker

#Region "Class variables and constants"
    Private Const BorderThickness As Integer = 1

    ''' <summary>
    ''' Created on the first button press and reused afterwards; it is a separate form, so the
    ''' Disposed handler must dispose it.
    ''' </summary>
    Private Cal As Calendar

    ''' <summary>
    ''' Always blank or text that ParseDateText accepted, so reverting to it never leaves an invalid
    ''' date in the box.
    ''' </summary>
    Private LastValidText As String = ""

#End Region

#Region "Events"

    ''' <summary>
    ''' Raised after every change of the inner box's text, including changes made through Value and
    ''' Text.
    ''' </summary>
    Public Event TextChanged(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region "Overriden properties"

    Overrides Property BackColor As Color
        Get
            ' Because the getter reads the text box, setting a transparent colour reads back as
            ' the box's earlier colour.
            Return MaskedTextBox1.BackColor
        End Get
        Set
            ' A text box can't be transparent: it keeps its own colour then.
            If Value.A = 255 Then Me.MaskedTextBox1.BackColor = Value
            Me.Button1.BackColor = Value
        End Set
    End Property

    Public Overrides Property ForeColor() As System.Drawing.Color
        Set(ByVal value As System.Drawing.Color)
            MaskedTextBox1.ForeColor = value
        End Set
        Get
            Return MaskedTextBox1.ForeColor
        End Get
    End Property

#End Region

    Public ReadOnly Property HasDate As Boolean
        Get
            Return ParseDateText(MaskedTextBox1.Text) IsNot Nothing
        End Get
    End Property

    Public Overrides Property Text As String
        Get
            Return MaskedTextBox1.Text
        End Get
        Set(ByVal value As String)
            MaskedTextBox1.Text = value
        End Set
    End Property

    Public Property Value As Date?
        Get
            ' Nothing is cached, so a typed but unvalidated date is already visible here.
            Return ParseDateText(MaskedTextBox1.Text)
        End Get
        Set(ByVal value As Date?)
            If value.HasValue Then
                ' In a custom format "/" becomes the culture's date separator, which matches how
                ' ParseDateText splits the text in year, month, day order.
                Me.MaskedTextBox1.Text = value.Value.ToString("yyyy/MM/dd")
                LastValidText = Me.MaskedTextBox1.Text
            Else
                Me.MaskedTextBox1.Text = ""
                LastValidText = ""
            End If
        End Set
    End Property

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Returns Nothing on any failure rather than throwing, since every number is checked before
    ''' the Date is built.
    ''' </summary>
    Protected Overridable Function ParseDateText(ByVal text As String) As Date?
        text = text.Trim
        If text = "" Then
            Return Nothing
        End If

        ' This tests the box's own mask state, not the argument, so callers pass the box's current
        ' text.
        If Not MaskedTextBox1.MaskCompleted Then
            Return Nothing
        End If

        ' StringSplitOptions.None keeps empty parts, so text such as "1//2" splits into three
        ' parts and then fails on the empty middle one.
        Dim split() As String = text.Split(New String() {MaskedTextBox1.Culture.DateTimeFormat.DateSeparator}, StringSplitOptions.None)
        If split.Length <> 3 Then
            Return Nothing
        End If

        Dim year, month, day As Integer
        If Not Integer.TryParse(split(0), year) Then
            Return Nothing
        End If

        If Not Integer.TryParse(split(1), month) Then
            Return Nothing
        End If

        If Not Integer.TryParse(split(2), day) Then
            Return Nothing
        End If

        'Sanity checks. These prevent some weird bugs in the framework if the date is insane. So we don't allow insane dates.
        If year < 1 OrElse year > 9999 Then
            Return Nothing
        End If

        If month < 1 OrElse month > 12 Then
            Return Nothing
        End If

        If day < 1 Then
            Return Nothing
        End If

        ' Date.DaysInMonth throws for a year outside 1 to 9999 or a month outside 1 to 12, so
        ' those checks must come first. For month 2 in a non-leap year it gives 28, so day 29 is
        ' rejected.
        Dim maxDayInMonth = Date.DaysInMonth(year, month)
        If day > maxDayInMonth Then
            Return Nothing
        End If

        Return New Date(year, month, day)
    End Function

    Private Function IsMaskEmpty() As Boolean
        ' Strips prompt underscores, separators, colons and spaces. It is true when the user typed
        ' nothing at all, e.g. "__/__/____" reduces to "".
        Return MaskedTextBox1.Text.Replace("_", "").Replace("/", "").Replace(MaskedTextBox1.Culture.DateTimeFormat.DateSeparator, "").Replace(":", "").Trim = ""
    End Function

    ''' <summary>
    ''' Has three outcomes: an untouched mask clears the date, a valid date is remembered, and
    ''' anything else beeps and restores the last valid text.
    ''' </summary>
    Private Sub ApplyDateValidationOnLeave()
        If IsMaskEmpty() Then
            MaskedTextBox1.Text = ""
            LastValidText = ""
        Else
            Dim parsedDate = ParseDateText(MaskedTextBox1.Text)
            If parsedDate IsNot Nothing Then
                LastValidText = MaskedTextBox1.Text
            Else
                System.Media.SystemSounds.Beep.Play()
                MaskedTextBox1.Text = LastValidText
            End If
        End If
    End Sub

    Private Sub SetButton()

    End Sub

    ''' <summary>
    ''' The popup is modal. ShowDialog blocks until one of its handlers closes it, and any exception
    ''' from opening it is swallowed.
    ''' </summary>
    Private Sub Button1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Button1.MouseDown
        Try
            If Cal Is Nothing Then
                Cal = New Calendar(Me)
            End If

            ' A closed modal form is hidden rather than disposed, so the same instance can be
            ' shown again; this guard stops a second show while it is open.
            If Cal.Visible Then Exit Sub

            Dim parsedDate As Date? = ParseDateText(MaskedTextBox1.Text)
            If parsedDate IsNot Nothing Then
                Cal.SelectedDate = parsedDate
            Else
                ' The Calendar setter treats Nothing as today, so a blank or invalid entry opens
                ' the calendar on the current date.
                Cal.SelectedDate = Nothing
            End If

            ' Converts a point 19 pixels below the button's top-left corner to screen coordinates;
            ' the popup uses manual positioning, so this location is kept.
            Cal.Location = Button1.PointToScreen(New Point(0, 19))

            Cal.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

#Region "Control events"

    Private Sub NullableDateTimePicker_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        If Cal IsNot Nothing Then
            Cal.Dispose()
            Cal = Nothing
        End If
    End Sub

    Private Sub EVDEVANDateTimePicker_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' Keeps the control exactly as tall as its text box whatever height the container gives
        ' it.
        Me.Height = MaskedTextBox1.Height
    End Sub

    Private Sub MaskedTextBox1_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MaskedTextBox1.KeyUp
        ' Any error in validating or sending Tab is ignored. The Tab then fires Leave, which
        ' validates again, and that second run is harmless because the text is already valid,
        ' blank or restored.
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                ApplyDateValidationOnLeave()
                SendKeys.Send("{Tab}")
        End Select
    End Sub

    Private Sub MaskedTextBox1_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles MaskedTextBox1.Leave
        ApplyDateValidationOnLeave()
    End Sub

    Private Sub MaskedTextBox1_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MaskedTextBox1.Resize
        SetButton()
    End Sub

    Private Sub MaskedTextBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MaskedTextBox1.TextChanged
        'Handles the edge case of 29 February which wouldn't get keep as valid while typing mm and yyyy
        If ParseDateText(MaskedTextBox1.Text) IsNot Nothing Then
            LastValidText = MaskedTextBox1.Text
        End If

        RaiseEvent TextChanged(Me, EventArgs.Empty)
    End Sub

#End Region

    ''' <summary>
    ''' A small tool window with no control box, showing the month calendar with "Clear date" and
    ''' "Close" links below it.
    ''' </summary>
    Protected Class Calendar
        Inherits Form

        Private MyPicker As NullableDateTimePicker

        Private WithEvents Label1 As System.Windows.Forms.Label
        Private WithEvents label2 As System.Windows.Forms.Label

        Private WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar

        Sub New(ByRef Picker As NullableDateTimePicker)
            MyPicker = Picker
            MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
            Label1 = New Label
            label2 = New Label

            SuspendLayout()
            Me.MonthCalendar1.Location = New System.Drawing.Point(0, 0)
            Me.MonthCalendar1.Margin = New System.Windows.Forms.Padding(0)
            Me.MonthCalendar1.MaxSelectionCount = 1
            Me.MonthCalendar1.Name = "MonthCalendar1"
            Me.MonthCalendar1.ShowTodayCircle = False
            Me.MonthCalendar1.TabIndex = 0

            Label1.AutoSize = True
            Label1.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
            Label1.ForeColor = System.Drawing.SystemColors.HotTrack
            Label1.Location = New System.Drawing.Point(2, 163)
            Label1.Name = "Label1"
            Label1.Size = New System.Drawing.Size(55, 13)
            Label1.TabIndex = 1
            Label1.Text = "Clear date"

            label2.AutoSize = True
            label2.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
            label2.ForeColor = System.Drawing.SystemColors.HotTrack
            label2.Location = New System.Drawing.Point(192, 163)
            label2.Name = "Label2"
            label2.Size = New System.Drawing.Size(33, 13)
            label2.TabIndex = 2
            label2.Text = "Close"

            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(227, 180)
            Me.ControlBox = False
            Me.Controls.Add(Label1)
            Me.Controls.Add(label2)
            Me.Controls.Add(Me.MonthCalendar1)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "CalendarPopup"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            ResumeLayout(False)

        End Sub

        ''' <summary>
        ''' SelectionStart is always a Date, so the getter in practice returns it; the setter moves
        ''' the selection to today for Nothing.
        ''' </summary>
        Property SelectedDate As Date?
            Get
                If IsDate(Me.MonthCalendar1.SelectionStart) Then
                    Return Me.MonthCalendar1.SelectionStart
                Else
                    Return Nothing
                End If
            End Get
            Set(ByVal value As Date?)
                If IsDate(value) Then
                    Me.MonthCalendar1.SetDate(Convert.ToDateTime(value))
                Else
                    Me.MonthCalendar1.SetDate(Date.Now)
                End If
            End Set
        End Property

        Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
            ' Setting Value to Nothing blanks both the text and LastValidText.
            MyPicker.Value = Nothing
            Me.Close()
        End Sub

        Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles label2.Click
            Me.Close()
        End Sub

        Private Sub MonthCalendar1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
            ' MaxSelectionCount is 1, so e.Start is the chosen day. Value formats it into the box,
            ' and Close ends the ShowDialog call in Button1_MouseDown.
            MyPicker.Value = e.Start
            Me.Close()
        End Sub
    End Class

End Class
