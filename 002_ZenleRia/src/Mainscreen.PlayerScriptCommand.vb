Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports WMPLib
Imports Microsoft.Expression.Encoder
Imports Microsoft.Expression.Encoder.Devices
Imports Microsoft.Expression.Encoder.Live
Imports Microsoft.Expression.Encoder.Profiles
Imports System.Management
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.DeviceIo
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports System.Net.NetworkInformation
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This attribute lets the Catch blocks below receive corrupted-state exceptions, such as
    ''' access violations raised through the player's ActiveX control, which .NET 4 otherwise never
    ''' hands to managed handlers.
    ''' </summary>
    <System.Runtime.ExceptionServices.HandleProcessCorruptedStateExceptions>
    Private Sub Player_ScriptCommand(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_ScriptCommandEvent) Handles Player.ScriptCommand
        Try

            ' Only slide commands naming an .htm or .jpg go on; any other script command leaves
            ' the label and the preview unchanged.
            If e.param.Contains(".htm") = False And e.param.Contains(".jpg") = False Then
                Exit Sub
            End If

            ' The label shows the raw parameter, before it is mapped to an image path.
            PreviewLabel.Text = e.param.ToString


            '' Show URL in the text box when script command is received.
            If wavelevel.PreviewingLive = 1 Then
                Try

                    wavelevel.tempImage = e.param.ToString

                    ' What needs to happen is that all HTM files need to be replaced with jpg files.
                    wavelevel.tempImage = Replace(wavelevel.tempImage, ".htm", ".jpg")

                    ' This turns the URL-style reference into a Windows path, e.g. "deck/s1.htm"
                    ' becomes "deck\s1.jpg".
                    wavelevel.tempImage = Replace(wavelevel.tempImage, "/", "\")

                    Try
                        ' In live mode a failed load is swallowed here, so the previous image
                        ' stays and GRU10 is not raised.
                        PreviewPictureBox.Image = System.Drawing.Image.FromFile(Replace(wavelevel.SubFolderPath + "\" + wavelevel.tempImage, "\", IO.Path.DirectorySeparatorChar))
                        Exit Sub
                    Catch ex As Exception
                    End Try

                Catch ex As Exception
                    errorhandling.ErrorHandler("GRU10")
                End Try


            ElseIf wavelevel.PreviewingLive = 0 Then

                Try
                    wavelevel.tempImage = e.param.ToString

                    ' What needs to happen is that all HTM files need to be replaced with jpg files.
                    wavelevel.tempImage = Replace(wavelevel.tempImage, ".htm", ".jpg")

                    wavelevel.tempImage = Replace(wavelevel.tempImage, "/", "\")

                    ' Mode 0 resolves the slide against the folder selected in the directory list
                    ' box.
                    wavelevel.tempImage = PreviewDirListBox1.Path + "\" + wavelevel.tempImage


                    ' FromFile keeps the JPG file locked while the image is in use.
                    PreviewPictureBox.Image = System.Drawing.Image.FromFile(Replace(wavelevel.tempImage, "\", IO.Path.DirectorySeparatorChar))


                Catch ex As Exception
                    errorhandling.ErrorHandler("GRU12")
                End Try


            ElseIf wavelevel.PreviewingLive = 3 Then

                Try
                    wavelevel.tempImage = e.param.ToString

                    ' What needs to happen is that all HTM files need to be replaced with jpg files.
                    wavelevel.tempImage = Replace(wavelevel.tempImage, ".htm", ".jpg")

                    wavelevel.tempImage = Replace(wavelevel.tempImage, "/", "\")

                    ' Mode 3 resolves the slide against CompleteFilePath, and a load failure is
                    ' ignored.
                    wavelevel.tempImage = wavelevel.CompleteFilePath + "\" + wavelevel.tempImage


                    PreviewPictureBox.Image = System.Drawing.Image.FromFile(Replace(wavelevel.tempImage, "\", IO.Path.DirectorySeparatorChar))


                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception
            errorhandling.ErrorHandler("GRU14")
        End Try


    End Sub


    ' An error handler for unhandled exceptions: it writes the
    ' exception's message to the console.
    Public Sub UnhandledExceptions(ByVal sender As Object, ByVal args As UnhandledExceptionEventArgs)
        ' Cast object as Exception
        Dim ErrSource As Exception
        ErrSource = CType(args.ExceptionObject, Exception)

        ' Write to the console.
        Console.WriteLine("MyHandler caught : " & ErrSource.Message)
    End Sub
End Class
