' Builds a dialog at run time that shows a message and, optionally, one labelled text box per
' caption, then reports the user's choice to an object implementing the nested interface. Both
' buttons and the window's own close request go through delegateObj, so it must be set before the
' user acts, or an exception is thrown. The alreadyClosed flag keeps each outcome to a single
' report: the first close request is cancelled and turned into didCancel, and the actual closing
' is left to the delegate.
Imports System.Collections.Generic

Public Class alertViewForm
    Public Interface alertViewFormDelegate
        Sub didAccept(ByVal textBoxes As List(Of TextBox), ByVal sender As alertViewForm)
        Sub didCancel(ByVal sender As alertViewForm)
    End Interface

    ''' <summary>
    ''' Filled in the same order as the captions given to the second constructor, and handed as a
    ''' whole to didAccept.
    ''' </summary>
    Public Property textBoxes As New List(Of TextBox)
    Public Property isEditing As Boolean = False
    Public Property delegateObj As alertViewFormDelegate
    Public Sub New(ByVal title As String, ByVal message As String)

        ' This call is required by the designer.
        InitializeComponent()

        Me.Text = title

        Dim padding As Integer = 15
        ' Adds room for a single message label 15 pixels tall at the top of the panel.
        Me.Size = New Size(Me.Size.Width, Me.Size.Height + padding)
        Dim label As New Label
        label.Text = message
        label.AutoSize = False
        label.Size = New Point(Me.Size.Width, padding)
        label.Location = New Point(0, 0)
        Me.panel.Controls.Add(label)


        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal title As String, ByVal message As String, ByVal cancelButtonText As String, ByVal acceptButtonText As String, ByVal ParamArray textFields() As String)

        ' This call is required by the designer.
        InitializeComponent()


        btnCancel.Text = cancelButtonText
        btnAccept.Text = acceptButtonText


        Me.Text = title

        ' One line of text in the form's font, 13 px on Windows (Mono draws no text in a lower label).
        Dim altoLinea = TextRenderer.MeasureText("A", Me.Font).Height
        Dim margen = 10
        Dim padding = 10
        Dim separacionCaja = 17
        Me.Size = New Size(Me.Size.Width, Me.Size.Height + altoLinea + padding)
        Dim label As New Label
        label.Text = message
        label.AutoSize = False
        Dim max = 50


        ' Assumes about 50 characters per line: a 120-character message gives Ceiling(2.4) = 3
        ' lines, so the label is three line heights tall.
        Dim lineas As Integer = CInt(Math.Ceiling(message.Length / max))
        label.Size = New Point(Me.Size.Width, altoLinea * lineas)
        label.Location = New Point(margen, padding)
        Me.panel.Controls.Add(label)
        Dim i = 1
        For Each s In textFields
            ' Vertical step per field; with a 13-pixel line it is 13 + 10 + 17 + 20 = 60, so field
            ' 1's caption sits at y 60 and its box at 77, and field 2's at 120 and 137.
            Dim start As Integer = altoLinea + padding + separacionCaja + 20
            Dim tagLabel As New Label
            tagLabel.Text = s
            tagLabel.AutoSize = False
            tagLabel.Size = New Point(Me.Size.Width, altoLinea)
            tagLabel.Location = New Point(margen, (i * start))
            Me.panel.Controls.Add(tagLabel)

            Dim textField As New TextBox
            textField.Size = New Size(Me.Size.Width - (margen * 4), textField.Size.Height)
            textField.Location = New Point(margen, (i * start) + separacionCaja)
            ' A caption whose lowercased text contains the resource string gets masked input.
            If ((s.ToLower().Contains(My.Resources.defaults.password))) Then
                textField.UseSystemPasswordChar = True
            End If

            Me.panel.Controls.Add(textField)
            Me.textBoxes.Add(textField)
            ' The form grows by one step per field so each new row stays inside it.
            Me.Size = New Size(Me.Size.Width, Me.Size.Height + start)
            i += 1
        Next
        ' Focus goes to the first field, or to the accept button when there are no fields.
        If (Me.textBoxes.Count > 0) Then
            Me.textBoxes(0).Select()
        Else
            Me.btnAccept.Select()
        End If

    End Sub


    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        If (delegateObj Is Nothing) Then
            Throw New Exception("No se ha establecido delegado")
        End If
        ' Set before notifying, so that if the delegate closes the form, FormClosing does not also
        ' report a cancel.
        Me.alreadyClosed = True
        Me.delegateObj.didAccept(Me.textBoxes, Me)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If (delegateObj Is Nothing) Then
            Throw New Exception("No se ha establecido delegado")
        End If
        Me.alreadyClosed = True
        Me.delegateObj.didCancel(Me)
    End Sub

    Public Property alreadyClosed As Boolean = False


    Private Sub alertViewForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (Me.alreadyClosed = False) Then
            If (delegateObj Is Nothing) Then
                Throw New Exception("No se ha establecido delegado")
            End If
            Me.alreadyClosed = True
            ' The close is stopped and turned into didCancel; the next close attempt goes through
            ' because the flag is now set.
            e.Cancel = True
            Me.delegateObj.didCancel(Me)
        End If
    End Sub

End Class
