Imports System.IO
Imports System.Windows.Forms

Public Class CommonFileIo

  ''' <summary>
  ''' File.Exists returns False instead of throwing for a path to a folder, an empty or Nothing
  ''' path, or a path the caller cannot access.
  ''' </summary>
  Public Function funcBoolExistsFile(ByVal strFilePath As String) As Boolean
    If System.IO.File.Exists(strFilePath) = True Then
      Return True
    End If
    Return False
  End Function

  ''' <summary>
  ''' Directory.Exists returns False for a path that names a file, so a file with this name does not
  ''' count as a folder.
  ''' </summary>
  Public Function funcBoolExistsFolder(ByVal strFolderPath As String) As Boolean
    If System.IO.Directory.Exists(strFolderPath) = True Then
      Return True
    End If
    Return False
  End Function

  ''' <summary>
  ''' Counts only files directly in the folder. Returns 0 if the folder is missing and -1 if listing
  ''' fails.
  ''' </summary>
  Public Function funcIntGetFilesCnt(ByVal strFolderPath As String) As Integer
    Dim intCnt As Integer
    Dim files() As String
    intCnt = 0
    If System.IO.Directory.Exists(strFolderPath) = True Then
      Try
        ' GetFiles lists files only and not subfolders, so a folder holding nothing but subfolders
        ' counts as 0.
        files = System.IO.Directory.GetFiles(strFolderPath)
        intCnt = files.Length
      Catch ex As Exception
        Return -1
      End Try

    End If
    Return intCnt
  End Function

  ''' <summary>
  ''' Returns True if the folder already exists or is created; CreateDirectory also creates any
  ''' missing parent folders, and failures are rethrown, so this never returns False.
  ''' </summary>
  Public Function funcBoolCreateFolder(ByVal strFolderPath As String) As Boolean
    If System.IO.Directory.Exists(strFolderPath) = True Then
      Return True
    End If
    Try
      System.IO.Directory.CreateDirectory(strFolderPath)
      Return True
    Catch ex As Exception
      Throw ex
    End Try

  End Function

  ''' <summary>
  ''' A missing path is a no-op, but File.Delete can still throw for a read-only file or one that is
  ''' open elsewhere.
  ''' </summary>
  Public Sub SubRemoveFile(ByVal strFilePath As String)
    If System.IO.File.Exists(strFilePath) = True Then
      System.IO.File.Delete(strFilePath)
    End If
  End Sub

  ''' <summary>
  ''' An empty extension deletes every file. Errors are rethrown, so the result is always True when
  ''' the method returns.
  ''' </summary>
  Public Function funcBoolRemoveFolder(ByVal strFolderPath As String, Optional ByVal strFileExtension As String = "") As Boolean
    Dim files() As String
    Dim strFile As String
    If System.IO.Directory.Exists(strFolderPath) = True Then
      Try
        files = System.IO.Directory.GetFiles(strFolderPath)
        If files.Length = 0 Then
          '何もない
          Return True
        End If

        For Each strFile In files
          ' Skips any file that is no longer there after the listing was taken, so a deletion in
          ' between does not raise an error.
          If System.IO.File.Exists(strFile) = True Then

            If String.IsNullOrEmpty(strFileExtension) = True Then
              System.IO.File.Delete(strFile)
              Continue For
            End If

            ' The comparison is case-sensitive and needs the dot, as in ".xls". Subfolders are
            ' left untouched.
            If System.IO.Path.GetExtension(strFile) = strFileExtension Then
              System.IO.File.Delete(strFile)
              Continue For
            End If

          End If
        Next
      Catch ex As Exception
        Throw ex
      End Try
    End If
    Return True
  End Function

  ''' <summary>
  ''' Empties the folder, including subfolders. blnDelFlg also removes the folder itself.
  ''' </summary>
  Public Function funcBoolRemoveAll(ByVal strFolderPath As String, Optional ByVal blnDelFlg As Boolean = False) As Boolean
    Dim strFileSetName As String
    Dim strDir As String
    ' A missing folder returns True and nothing is deleted.
    If System.IO.Directory.Exists(strFolderPath) = True Then
      Try

        ' Files go first and then each subfolder with its whole tree, so the folder is empty but
        ' still present when blnDelFlg is False; a failure partway keeps the deletions already
        ' made.
        For Each strFileSetName In System.IO.Directory.GetFiles(strFolderPath)
          System.IO.File.Delete(strFileSetName)
        Next
        For Each strDir In System.IO.Directory.GetDirectories(strFolderPath)
          System.IO.Directory.Delete(strDir, True)
        Next

        If blnDelFlg = True Then
          System.IO.Directory.Delete(strFolderPath, True)
        End If

      Catch ex As Exception
        Throw ex
      End Try
    End If
    Return True
  End Function

  Public Function funcBoolChkExtension(ByVal strFolderPath As String, ByVal strExtension As String) As Boolean

    ' For example, with strExtension ".xls", files "a.XLS" and "b.xls" give True, and a file with
    ' no extension gives False.
    Dim flist As String() = System.IO.Directory.GetFiles(strFolderPath)

    For Each file As String In flist
      ' Compares case-insensitively. An empty folder gives True, and a missing folder throws.
      If String.Compare(System.IO.Path.GetExtension(file), strExtension, True) <> 0 Then
        Return False
      End If
    Next
    Return True

  End Function

  ''' <summary>
  ''' Shared, so it can be called without an instance; each empty argument leaves that dialog
  ''' setting at its default.
  ''' </summary>
  Public Shared Function funcStrOpenDialog(Optional ByVal strFloderName As String = "", Optional ByVal strTitle As String = "", Optional ByVal strFilter As String = "") As String

    Dim dlg As New System.Windows.Forms.OpenFileDialog()
    Dim strTargetPath As String

    strTargetPath = String.Empty

    'title
    If String.IsNullOrEmpty(strTitle) = False Then
      dlg.Title = strTitle
    End If

    If String.IsNullOrEmpty(strFilter) = False Then
      dlg.Filter = strFilter
    End If

    If String.IsNullOrEmpty(strFloderName) = False Then
      dlg.InitialDirectory = strFloderName
    End If

    ' Cancel returns an empty string.
    If (dlg.ShowDialog() = DialogResult.OK) Then
      strTargetPath = dlg.FileName
    End If

    Return strTargetPath
  End Function

  Public Shared Function funcStrOpenDialogMulti(Optional ByVal strFloderName As String = "", Optional ByVal strTitle As String = "", Optional ByVal strFilter As String = "") As List(Of String)
    Dim dlg As New System.Windows.Forms.OpenFileDialog()
    Dim strTargetPath As String
    Dim lsTargetPath As List(Of String)
    Dim strItem As String

    strTargetPath = String.Empty
    lsTargetPath = New List(Of String)

    'title
    If String.IsNullOrEmpty(strTitle) = False Then
      dlg.Title = strTitle
    End If

    ' Multiselect lets FileNames return every selected path, so picking three files gives a list
    ' of three.
    dlg.Multiselect = True
    If String.IsNullOrEmpty(strFilter) = False Then
      dlg.Filter = strFilter
    End If

    If String.IsNullOrEmpty(strFloderName) = False Then
      dlg.InitialDirectory = strFloderName
    End If

    ' Cancel returns an empty list, never Nothing.
    If (dlg.ShowDialog() = DialogResult.OK) Then
      For Each strItem In dlg.FileNames
        lsTargetPath.Add(strItem)
      Next
    End If

    Return lsTargetPath
  End Function

  ''' <summary>
  ''' Same flow as funcStrOpenDialog, plus a suggested file name; the chosen path is returned but no
  ''' file is created, and Cancel returns an empty string.
  ''' </summary>
  Public Shared Function funcStrSaveDialog(Optional ByVal strFloderName As String = "", Optional ByVal strFileName As String = "", Optional ByVal strTitle As String = "", Optional ByVal strFilter As String = "") As String
    Dim dlg As New System.Windows.Forms.SaveFileDialog()
    Dim strTargetPath As String
    strTargetPath = String.Empty

    'title
    If String.IsNullOrEmpty(strTitle) = False Then
      dlg.Title = strTitle
    End If

    'file name
    If String.IsNullOrEmpty(strFileName) = False Then
      dlg.FileName = strFileName
    End If

    'filter
    If String.IsNullOrEmpty(strFilter) = False Then
      dlg.Filter = strFilter
    End If

    If String.IsNullOrEmpty(strFloderName) = False Then
      dlg.InitialDirectory = strFloderName
    End If

    ' SaveFileDialog asks before an existing file is chosen unless OverwritePrompt is turned off,
    ' and it is not changed here.
    If dlg.ShowDialog() = DialogResult.OK Then
      strTargetPath = dlg.FileName
    End If

    Return strTargetPath

  End Function

  Public Function funcListGetAllFile(ByVal strFolderPath As String) As String()
    Dim strFileSetName() As String
    If System.IO.Directory.Exists(strFolderPath) = True Then
      Try
        ' An exception from GetFiles, such as denied access, is rethrown rather than returning
        ' Nothing, so Nothing means only that the folder is missing.
        strFileSetName = System.IO.Directory.GetFiles(strFolderPath)
      Catch ex As Exception
        Throw ex
      End Try
    Else
      ' A missing folder gives Nothing, while an empty folder gives an empty array.
      Return Nothing
    End If
    Return strFileSetName
  End Function

  Public Sub funcCopyFile(ByVal strFilePathFrom As String, ByVal strFilePathTo As String)
    ' Throws if the source is missing or the target folder does not exist; the caller must create
    ' the target folder first.
    Try
      ' Overwrites any existing target file.
      System.IO.File.Copy(strFilePathFrom, strFilePathTo, True)
    Catch ex As Exception
      Throw ex
    End Try
  End Sub

  '    ファイルロックチェック処理
  Public Shared Function isFileLocked(ByVal filePath As String) As Boolean
    ' fs stays Nothing unless Open succeeds, so Finally closes only a handle this method opened
    ' and releases the exclusive lock at once.
    Dim fs As System.IO.FileStream = Nothing
    Dim fi As System.IO.FileInfo = Nothing
    Try
      If File.Exists(filePath) Then
        fi = New FileInfo(filePath)
        ' A read-only file counts as locked.
        If (fi.IsReadOnly) Then
          Return True
        End If
        ' Opening for read-write with no sharing fails with IOException if any other handle is
        ' open.
        fs = fi.Open(FileMode.Open, FileAccess.ReadWrite, FileShare.None)
      Else
        ' A missing file is reported as not locked.
        Return False
      End If
    Catch excp As IOException
      ' Only IOException counts as locked; other exceptions, such as denied access, pass to the
      ' caller.
      Return True
    Finally
      If Not (fs Is Nothing) Then
        fs.Close()
      End If
    End Try
    ' Reached only when the exclusive open succeeded, so no other handle was open at that moment.
    Return False
  End Function

End Class
