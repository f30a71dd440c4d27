' Lets the user tick encrypted ".cryx" files in a folder tree built from the drive path passed to
' the constructor, choose a destination folder, and hand the ticked files on for decryption. On
' load, cargarArchivos fills TreeView1 recursively, and ticking a node cascades to its descendants
' through the AfterCheck handler. Accepting asks for a destination, stores it in selectedPath, and
' opens frmPwd with this form as its delegate. frmPwd then calls didEnterPassword, which collects
' the ticked file nodes and starts frmDescifrar, so selectedPath is set before that callback can
' run.
Imports System.IO

Public Class frmDesencriptarSeleccion : Implements frmPwd.frmPwdDelegate
    Sub New(ByVal punidad As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        unidad = punidad

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Dim unidad As String = ""
    Private WithEvents _crypto As cryptoLib.Crypto

    Private _cancel As Boolean

    ''' <summary>
    ''' Each node's Name and Tag hold its full path, so Nodes.Find(parentnode.Name, True) can locate
    ''' the parent anywhere in the tree. Within a folder, files are added before subfolders. A
    ''' hidden folder is skipped together with everything beneath it.
    ''' </summary>
    Private Sub cargarArchivos(ByVal carpeta As String, Optional ByVal parentnode As TreeNode = Nothing)
        ' cargar archivos encriptados
        For Each newpath As String In Directory.GetFiles(carpeta)
            If newpath.EndsWith(".cryx") Then
                Dim newtreenode As New TreeNode
                newtreenode.Tag = newpath
                newtreenode.Text = Path.GetFileName(newpath)
                newtreenode.Name = newpath

                If parentnode Is Nothing Then
                    TreeView1.Nodes.Add(newtreenode)
                Else
                    TreeView1.Nodes.Find(parentnode.Name, True)(0).Nodes.Add(newtreenode)
                End If
            End If
        Next

        For Each nuevacarpeta As String In Directory.GetDirectories(carpeta)
            ' no mostrar carpetas ocultas
            Dim newdirinfo As New DirectoryInfo(nuevacarpeta)

            If newdirinfo.Attributes.HasFlag(FileAttributes.Hidden) Then
                Continue For
            End If

            Dim newtreenode As New TreeNode
            newtreenode.Tag = nuevacarpeta
            newtreenode.Text = Path.GetFileName(nuevacarpeta)
            newtreenode.Name = nuevacarpeta

            If parentnode Is Nothing Then
                TreeView1.Nodes.Add(newtreenode)
            Else
                TreeView1.Nodes.Find(parentnode.Name, True)(0).Nodes.Add(newtreenode)
            End If

            cargarArchivos(nuevacarpeta, newtreenode)
        Next
    End Sub

    ''' <summary>
    ''' Returns only checked leaf nodes whose Tag is not an existing directory, so an empty folder
    ''' node, which is also a leaf, is left out. Nodes that have children are never returned
    ''' themselves; their subtrees are searched instead. With no argument the search starts at the
    ''' tree's root nodes.
    ''' </summary>
    Private Function getSelectedNodeCollection(Optional ByVal parentnode As TreeNode = Nothing) As List(Of TreeNode)
        Dim anodes As New List(Of TreeNode)
        If parentnode Is Nothing Then
            For Each nodo As TreeNode In TreeView1.Nodes
                If nodo.Nodes.Count = 0 Then
                    If nodo.Checked AndAlso Not Directory.Exists(nodo.Tag) Then
                        anodes.Add(nodo)
                    End If
                Else
                    anodes.AddRange(getSelectedNodeCollection(nodo))
                End If
            Next

        Else
            For Each nodo As TreeNode In parentnode.Nodes
                If nodo.Nodes.Count = 0 Then
                    If nodo.Checked AndAlso Not Directory.Exists(nodo.Tag) Then
                        anodes.Add(nodo)
                    End If
                Else
                    anodes.AddRange(getSelectedNodeCollection(nodo))
                End If
            Next

        End If


        Return anodes
    End Function

    Private Sub unchecknodes(ByVal node As TreeNode)
        For Each anode As TreeNode In node.Nodes
            anode.Checked = False
            If anode.Nodes.Count > 0 Then
                unchecknodes(anode)
            End If
        Next
    End Sub

    Private Sub checknodes(ByVal node As TreeNode)
        For Each anode As TreeNode In node.Nodes
            anode.Checked = True
            If anode.Nodes.Count > 0 Then
                checknodes(anode)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each child's Checked assignment raises AfterCheck again, so the cascade also re-enters this
    ''' handler for every subtree. All descendants still end up with the parent's state.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCheck
        If e.Node.Checked Then
            checknodes(e.Node)

        Else
            unchecknodes(e.Node)
        End If
    End Sub

    Public Property selectedPath As String = ""

    ''' <summary>
    ''' The form is hidden before the folder dialog opens, and an empty SelectedPath is treated as a
    ''' cancelled dialog.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim fb As New FolderBrowserDialog
        _crypto = New cryptoLib.Crypto

        Dim destinoEror As Boolean = False
        fb.ShowNewFolderButton = True
        fb.Description = "Elige dónde guardar los archivos desencriptados"

        Me.Hide()

        fb.ShowDialog()

        If fb.SelectedPath = "" Then
            Me.Close()
            _crypto.Dispose()
            Exit Sub
        End If

        Try
            selectedPath = fb.SelectedPath

            ' frmPwd receives this form as its delegate and later calls didEnterPassword, which
            ' reads selectedPath and the tree's checked nodes.
            Dim antesobreescribir As New frmPwd(Me)
            antesobreescribir.Show()

            Me.Close()


        Catch ex As Exception
        Finally
            _crypto.Dispose()
            Me.Close()
        End Try
    End Sub

    Private Sub btnCancelar_Click_1(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' unidad, set in the constructor, is the root folder scanned for the tree.
    ''' </summary>
    Private Sub frmDesencriptarUSB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargarArchivos(unidad, Nothing)
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub

    Public Sub didEnterPassword(password As String, sender As frmPwd) Implements frmPwd.frmPwdDelegate.didEnterPassword

        ' The second path is the secure folder beside the program (the stick's root).
        Dim fd As New frmDescifrar(selectedPath, IO.Path.Combine(My.Application.Info.DirectoryPath, "carpeta segura"), False, password, False)
        ' aencriptar receives the full path of each selected file, taken from the node's Tag.
        fd.aencriptar = New List(Of String)

        For Each newnode As TreeNode In getSelectedNodeCollection(Nothing)
            fd.aencriptar.Add(CStr(newnode.Tag))
        Next

        fd.Show()
        Me.Close()
    End Sub
End Class
