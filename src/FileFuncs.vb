Imports System.IO

Module FileFuncs

    ''' パスは必ず存在する前提
    Public Sub f_lineOpen()
        ' Encoding.Default is the system's ANSI code page; ReadLine returns Nothing at end of
        ' file, which ends the loop.
        Dim sr As New System.IO.StreamReader("c:\Sample.txt", System.Text.Encoding.Default)
        Dim lineString = sr.ReadLine
        Do Until lineString Is Nothing
            Console.WriteLine(lineString)
            lineString = sr.ReadLine
        Loop
        sr.Close()
    End Sub
    Public Sub f_charaOpen()
        Dim valString As Integer
        Dim sr As New StreamReader("c:\Sample.txt", System.Text.Encoding.Default)
        sr.BaseStream.Seek(0, SeekOrigin.Begin)
        ' Read returns one UTF-16 code unit as an Integer, or -1 at end of stream, so each
        ' character is printed on its own line.
        valString = sr.Read
        Do Until valString = -1
            Console.WriteLine(ChrW(valString))
            valString = sr.Read
        Loop
        sr.Close()
    End Sub
End Module
