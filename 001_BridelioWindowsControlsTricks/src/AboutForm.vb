Option Explicit On 

Imports System
Imports System.ComponentModel
Imports System.Windows.Forms

Imports System.Diagnostics
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

Namespace Bridelio.Windows.ControlsTricks
    Public Class AboutForm

        Public Sub New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

        End Sub

        ''' <summary>
        ''' The label text is the mail address, so editing the text changes the target.
        ''' </summary>
        Private Sub linkLabelEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabelEmail.LinkClicked
            LaunchUrl("mailto:" + Me.linkLabelEmail.Text)
        End Sub

        Private Sub linkLabelUB_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLabelUB.LinkClicked
            LaunchUrl(Me.linkLabelUB.Text)
        End Sub

        ''' <summary>
        ''' Opens the URL with the browser path from IEPath, quoted so it stays one argument; without
        ''' a browser path, the shell opens the URL with its default handler.
        ''' </summary>
        Private Sub LaunchUrl(ByVal url As String)
            ' Enclose in quotes to handle spaces in path
            url = """" + url + """"

            Dim si As New ProcessStartInfo(IEPath, url)
            If si.FileName.Length = 0 Then si = New ProcessStartInfo(url.Trim(""""c))
            Process.Start(si)
        End Sub

        ''' <summary>
        ''' Returns an empty string when the key or its default value is missing; the exception from
        ''' a missing key is swallowed.
        ''' </summary>
        Private ReadOnly Property IEPath() As String
            Get
                Dim path As String = String.Empty

                Try
                    Dim regKey As RegistryKey
                    Dim key As String = "Software\Microsoft\Windows\CurrentVersion\App Paths\iexplore.exe"
                    regKey = Registry.LocalMachine.OpenSubKey(key)
                    path = CStr(regKey.GetValue(String.Empty, String.Empty))
                    regKey.Close()

                    If path.Length = 0 Then Return path

                    ' Enclode in quotes to handle spaces in path
                    path = """" + path + """"
                Catch ex As Exception
                End Try

                Return path
            End Get
        End Property

    End Class
End Namespace
