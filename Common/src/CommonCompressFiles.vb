' Packs a folder's contents into a zip file, replacing any existing file, and unpacks a zip file
' into a folder. Both operations do their work through System.IO.Compression.ZipFile.
Imports ICSharpCode.SharpZipLib.Zip


Public Class CommonCompressFiles

    ''' <summary>
    ''' Path arguments are passed straight through; a relative path resolves against the current
    ''' directory.
    ''' </summary>
    Public Shared Sub subCompressed(ByVal strFolderPath As String, ByVal strZipFile As String)
        'System.IO.Packaging : WindowsBase.dll アセンブリが必要
        'System.IO.Compression: System.IO.Compression.FileSystem.dll アセンブリが必要
        '        別の方法としてSharpZiplib.dllを使う事もできる。

        Dim fa As ICSharpCode.SharpZipLib.Zip.FastZip
        Dim isCreateEmptyDir As Boolean
        Dim sourceDirPath As String
        Dim destFilePath = strZipFile    '作成するZipファイル
        sourceDirPath = strFolderPath      '圧縮するファイルがあるフォルダ
        isCreateEmptyDir = True

        'FastZipオブジェクトを作成
        fa = New ICSharpCode.SharpZipLib.Zip.FastZip()
        '空のディレクトリを作成
        fa.CreateEmptyDirectories = True
        'Zip64を必要に応じて使用する
        fa.UseZip64 = UseZip64.Dynamic

        ' CreateFromDirectory throws an IOException when the target file already exists, so that
        ' file is deleted first.
        If System.IO.File.Exists(destFilePath) Then
            '既に存在するときは削除
            System.IO.File.Delete(destFilePath)
        End If
        'Zipファイル作成の実行
        System.IO.Compression.ZipFile.CreateFromDirectory(sourceDirPath, destFilePath)

    End Sub

    '圧縮解除 
    Public Shared Sub subUnCompressed(ByVal strFolderPath As String, ByVal strZipFile As String)

        Dim fa As ICSharpCode.SharpZipLib.Zip.FastZip
        Dim destDirPath As String
        Dim sourceFileName As String = strZipFile
        destDirPath = strFolderPath

        'FastZipオブジェクトを作成
        fa = New ICSharpCode.SharpZipLib.Zip.FastZip()
        'NTFS属性を復元する
        fa.RestoreAttributesOnExtract = True
        'ファイルの日付を復元する
        fa.RestoreDateTimeOnExtract = True
        '空のディレクトリを作成
        fa.CreateEmptyDirectories = True
        ' Throws an IOException if a file from the archive already exists in the target folder; a
        ' missing target folder is created.
        System.IO.Compression.ZipFile.ExtractToDirectory(sourceFileName, destDirPath)

    End Sub

    'System.IO.Compression.FileSystem.dllが必要なServerには設定しないと使用できない。

End Class
