' Wraps the open and save file dialogs so that both start in the last folder used and remember the
' new one. The start folder is initial_directory if given, else Ini.Basic.LastAccessFolder, else
' the desktop when that folder does not exist. After OK, the chosen name is written back through
' filename. Its folder is stored in the settings and Ini.Save is called, so the next dialog of
' either kind opens there.
Namespace Utility
Public Class FileIO

  ''' <summary>
  ''' filename is both input and output: it is shown as the suggested name, and it is changed only
  ''' when True is returned.
  ''' </summary>
  Public Shared Function OpenFileDialog(ByVal owner As Form, ByVal title As String, ByVal filter As String, _
                                        ByRef filename As String, Optional ByVal initial_directory As String = "") As Boolean
    ' An empty or Nothing argument falls back to the stored folder.
    If String.IsNullOrEmpty(initial_directory) Then
      initial_directory = Ini.Basic.LastAccessFolder
    End If

    Using dialog As New OpenFileDialog
      dialog.Title = title
      dialog.Filter = filter
      dialog.FileName = filename

      'ディレクトリが存在しない場合はデスクトップに
      If IO.Directory.Exists(initial_directory) = False Then
        initial_directory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
      End If

      dialog.InitialDirectory = initial_directory
      ' On Cancel, False is returned before filename or the stored folder is touched.
      If dialog.ShowDialog(owner) <> DialogResult.OK Then Return False

      '選択したファイルをセット
      filename = dialog.FileName

      '最終アクセスディレクトリを記憶
      Dim fi As New IO.FileInfo(filename)
      ' DirectoryName keeps only the folder part, so C:\Data\a.txt stores C:\Data.
      Ini.Basic.LastAccessFolder = fi.DirectoryName
      Ini.Save()
    End Using

    Return True
  End Function

  ''' <summary>
  ''' Mirrors OpenFileDialog line for line, with only the dialog type changed, so a change to one
  ''' usually belongs in both.
  ''' </summary>
  Public Shared Function SaveFileDialog(ByVal owner As Form, ByVal title As String, ByVal filter As String, _
                                        ByRef filename As String, Optional ByVal initial_directory As String = "") As Boolean
    If String.IsNullOrEmpty(initial_directory) Then
      initial_directory = Ini.Basic.LastAccessFolder
    End If
    Using dialog As New SaveFileDialog
      dialog.Title = title
      dialog.Filter = filter
      dialog.FileName = filename

      'ディレクトリが存在しない場合はデスクトップに
      If IO.Directory.Exists(initial_directory) = False Then
        initial_directory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
      End If

      dialog.InitialDirectory = initial_directory
      If dialog.ShowDialog(owner) <> DialogResult.OK Then Return False

      '選択したファイルをセット
      filename = dialog.FileName

      '最終アクセスディレクトリを記憶
      Dim fi As New IO.FileInfo(filename)
      Ini.Basic.LastAccessFolder = fi.DirectoryName
      Ini.Save()
    End Using

    Return True
  End Function

End Class
End Namespace
