Public Class alertViewForm

    Public Sub New(ByVal title As String, message As String)

        MyBase.New()

        Me.InitializeComponent()

        Me.Text = title

        Dim top As Integer = 15

        'Add message label height to form height
        Me.Size = New Size(Me.Size.Width, Me.Size.Height + top)

        'Creates a label for the message

        Dim msg = New Label()
        msg.Text = message
        msg.AutoSize = False
        msg.Size = New Point(Me.Size.Width, top)
        msg.Location = New Point(0, 0)
        Me.panel.Controls.Add(msg)

    End Sub

    Public Sub New(ByVal title As String, message As String, cancelButtonText As String, acceptButtonText As String, ByVal ParamArray textFields() As String)

        MyBase.New()

        ' ⤵️ This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        ' ⤴️ Add any initialization after the InitializeComponent() call.

        Me.btnCancel.Text = cancelButtonText
        Me.btnAccept.Text = acceptButtonText
        Me.Text = title

        Dim padding As Integer = 10
        Dim top As Integer = 13
        Dim left As Integer = 10
        Dim textBoxMarginTop As Integer = 17

        'Add message label height to form height
        Me.Size = New Size(Me.Size.Width, Me.Size.Height + top + padding)

        'Creates a label for the message

        Dim msg = New Label()
        msg.Text = message
        msg.AutoSize = False

        'I supose thats the width of a letter
        Dim letterWidth As Integer = 25
        ' Dividing Integers with / gives a Double that is rounded when assigned: 60 characters
        ' give 2.4, so 2 rows, and 63 give 2.52, so 3. A message of Nothing throws here.
        Dim rows As Integer = message.Length / letterWidth
        ' Messages of 12 characters or fewer round to 0 rows. This keeps at least one so the label
        ' has height.
        If rows < 1 Then rows = 1

        'Add the height of the extra message rows to form height
        Me.Size = New Size(Me.Size.Width, Me.Size.Height + top * (rows - 1))

        msg.Size = New Point(Me.Size.Width - 10, top * rows)
        msg.Location = New Point(left, padding)

        Me.panel.Controls.Add(msg)

        Dim index As Integer = 1
        For Each f As String In textFields

            'Calculate top adding the label width + textbox width + the margin
            Dim topField As Integer = (top + padding + textBoxMarginTop + 20)

            Dim label = New Label()
            label.Text = f
            label.AutoSize = False
            label.Size = New Point(Me.Size.Width, top)
            label.Location = New Point(left, (index * topField) + top * (rows - 1))
            Me.panel.Controls.Add(label)

            Dim textBox = New TextBox()
            textBox.Size = New Size(Me.Size.Width - (left * 4), textBox.Size.Height)
            textBox.Location = New Point(left, (index * topField + textBoxMarginTop) + top * (rows - 1))
            Me.panel.Controls.Add(textBox)
            ' The order matches textFields, which is the order didAccept receives.
            Me.textBoxes.Add(textBox)

            'Add text field(label + textbox) height to form height
            Me.Size = New Size(Me.Size.Width, Me.Size.Height + topField)

            'For iterator
            index += 1

        Next

        If Me.textBoxes.Count > 0 Then
            Me.textBoxes(0).Select()
        Else
            Me.btnAccept.Select()
        End If

    End Sub

#Region "Properties"

    ''' <summary>
    ''' Both designer buttons carry DialogResult.Cancel, so a modal caller can tell accept from
    ''' cancel only through these callbacks.
    ''' </summary>
    Public Interface alertViewFormDelegate

        Sub didAccept(ByVal textBoxes As List(Of TextBox), ByVal sender As alertViewForm)
        Sub didCancel(ByVal sender As alertViewForm)
    End Interface

    Public Property textBoxes As List(Of TextBox) = New List(Of TextBox)

    Public Property isEditing As Boolean = False

    Public Property delegateObj As alertViewFormDelegate

#End Region

#Region "Actions"

    Private Sub btnAccept_Click(sender As Object, e As EventArgs) Handles btnAccept.Click

        ' Clicking either button without delegateObj set throws, so assign it before the form is
        ' shown.
        If Me.delegateObj Is Nothing Then
            Throw New Exception("No se ha establecido delegado")
        End If

        Me.delegateObj.didAccept(Me.textBoxes, Me)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        If Me.delegateObj Is Nothing Then
            Throw New Exception("No se ha establecido delegado")
        End If

        Me.delegateObj.didCancel(Me)

    End Sub

#End Region

End Class
