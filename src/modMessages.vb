' Shows message boxes for errors and notices, optionally adding the user file's folder and name or
' the option file path, and extracts the value from a "key=value" line. GeneralMessage and
' MessageWithDirAndFile hide the glyph windows with hideFrmHieroglyphs before the box and restore
' their earlier visibility with showFrmHieroglyphs afterwards. The other two message routines
' leave those windows untouched.
Option Compare Text
Option Explicit On
Option Infer Off
Option Strict On

Imports System.IO

Module modMessages

    Public Sub GeneralMessage(ErrorNumber As String, ErrorText As String)

        hideFrmHieroglyphs()
        MsgBox(ErrorNumber & vbNewLine & ErrorText, Nothing, "Message")
        showFrmHieroglyphs()

    End Sub
    Public Sub MessageWithDirAndFile(ErrorNumber As String, ErrorText As String)

        hideFrmHieroglyphs()

        ' If building the FileInfo from UserFilePathes.PathAndFileName throws, an I01
        ' internal-error box carrying the error number is shown instead; the windows are restored
        ' on both paths.
        Try
            Dim FileInfo As New System.IO.FileInfo(UserFilePathes.PathAndFileName)
            MsgBox(ErrorNumber & vbNewLine & ErrorText & vbNewLine & "UserFilePath: " & FileInfo.DirectoryName & vbNewLine & "UserFileName: " & FileInfo.Name)
            showFrmHieroglyphs()
        Catch ex As Exception
            MsgBox("I01: Internal Error (" & ErrorNumber & ")", Nothing, "Message")
            showFrmHieroglyphs()
        End Try

    End Sub
    ''' <summary>
    ''' Adds a "Line:" row only when Line is non-empty; a failure building the FileInfo shows an I02
    ''' box instead.
    ''' </summary>
    Public Sub MessageReadHeader(ErrorNumber As String, ErrorText As String, Optional Line As String = "")

        Try
            Dim FileInfo As New System.IO.FileInfo(UserFilePathes.PathAndFileName)
            Select Case Line
                Case Is = ""
                    MsgBox(ErrorNumber & vbNewLine & ErrorText & vbNewLine & "UserFilePath: " & FileInfo.DirectoryName & vbNewLine & "UserFileName: " & FileInfo.Name, Nothing, "Message")
                Case Else
                    MsgBox(ErrorNumber & vbNewLine & ErrorText & vbNewLine & "UserFilePath: " & FileInfo.DirectoryName & vbNewLine & "UserFileName: " & FileInfo.Name & vbNewLine & "Line: " & Line, Nothing, "Message")
            End Select
        Catch ex As Exception
            MsgBox("I02: Internal Error (" & ErrorNumber & ")", Nothing, Nothing)
        End Try

    End Sub
    Public Sub MessageReadOption(ErrorNumber As String, ErrorText As String, Optional Line As String = "")

        Dim OptionFile As String = ApplicationPath & "\" & emfFileName

        Try
            ' The FileInfo is not used in the text shown; constructing it makes an invalid path
            ' fall through to the I02 message.
            Dim FileInfo As New System.IO.FileInfo(OptionFile)
            Select Case Line
                Case Is = ""
                    MsgBox(ErrorNumber & vbNewLine & ErrorText & vbNewLine & "OptionFile: " & OptionFile, Nothing, "Message")
                Case Else
                    MsgBox(ErrorNumber & vbNewLine & ErrorText & vbNewLine & "OptionFile: " & OptionFile & vbNewLine & "Line: " & Line, Nothing, "Message")
            End Select
        Catch ex As Exception
            MsgBox("I02: Internal Error (" & ErrorNumber & ")", Nothing, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the text between the first and second "=", so "Size=12=x" gives "12"; a line without
    ''' "=" throws IndexOutOfRangeException.
    ''' </summary>
    Public Function getValue(Line As String) As String

        Dim SplitValue() As String

        SplitValue = Line.Split(CChar("="))
        getValue = SplitValue(1)

    End Function

End Module
