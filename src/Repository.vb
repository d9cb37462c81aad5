Imports System.ComponentModel
''' <summary>
''' Holds one keyword file, named repo + ".rep" in the configured repository folder, with one
''' keyword per line; the attributes set how PropertyGrid shows each property.
''' </summary>
Public Class Repository
    Private _name As String
    Private _path As String
    Private _size As Integer
    Private _keyWords() As String


    <DisplayName("Name"), Browsable(True), Category("Information"), Description("Repository file Name"), [ReadOnly](True)> Public ReadOnly Property Name() As String
        Get
            Return _name
        End Get
    End Property
    <DisplayName("Size"), Category("Information"), Description("Repository file size"), [ReadOnly](True), Browsable(True)> Public ReadOnly Property Size() As String
        Get
            ' Size is whole kilobytes, rounded by CInt: 1536 bytes gives 2, and 2560 bytes gives
            ' 2.
            Return CStr(_size) + " KB"
        End Get
    End Property
    <Category("Keywords"), Description("Number of keywords in repository"), DisplayName("Number Of Keywords"), [ReadOnly](True), Browsable(True)> Public ReadOnly Property NumberOfKeyWords() As Integer
        Get
            ' A trailing empty line is not counted as a keyword; an empty or unloaded list has none.
            If _keyWords Is Nothing OrElse _keyWords.Length = 0 Then
                Return 0
            ElseIf _keyWords(_keyWords.Length - 1) = "" Then
                Return _keyWords.Length - 1
            Else
                Return _keyWords.Length
            End If
        End Get
    End Property
    <Description("Keywords listed in repository"), [ReadOnly](False), Category("Keywords"), DisplayName("Keyword List"), Browsable(True)> Public Property KeyWords() As String()
        Get
            Return _keyWords
        End Get
        Set(value As String())
            _keyWords = value
        End Set
    End Property

    Public Function LoadByRepoName(ByVal repo As String) As Boolean
        If repo = "" Then
            Return False
        Else
            _path = My.Settings.repositoryPath + IO.Path.DirectorySeparatorChar + repo + ".rep"
            If IO.File.Exists(_path) Then
                _name = repo
                ' The file length is divided by 1024 and rounded by CInt, so 2560 bytes (2.5)
                ' gives 2.
                _size = CInt(My.Computer.FileSystem.GetFileInfo(_path).Length / 1024)
                _keyWords = IO.File.ReadAllLines(_path)
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Only prepares the path and keywords in memory; nothing is written until Save. Returns False
    ''' if a file of that name already exists.
    ''' </summary>
    Public Function Add(ByVal repoName As String, ByVal keyWords() As String) As Boolean
        Dim tmpRepoPath As String
        tmpRepoPath = My.Settings.repositoryPath + IO.Path.DirectorySeparatorChar + repoName + ".rep"
        If IO.File.Exists(tmpRepoPath) Then
            Return False
        Else
            _path = tmpRepoPath
            _keyWords = keyWords
            Return True
        End If
    End Function
    ''' <summary>
    ''' Deletes the file at the path set by LoadByRepoName or Add.
    ''' </summary>
    Public Sub Delete()
        IO.File.Delete(_path)
        Me.Finalize()
    End Sub
    Public Sub Save()
        ' Writes each keyword as its own line, replacing any existing file at _path.
        IO.File.WriteAllLines(_path, _keyWords)
    End Sub
End Class
