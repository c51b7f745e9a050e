' Attaches an empty handler to RadioButton1's CheckedChanged event, so toggling it runs no code
' here.
Option Explicit On

Imports System.Data.OleDb
Imports System.Security.Cryptography.X509Certificates
Partial Public Class Form19
    Inherits Form

    ''' <summary>
    ''' Runs when RadioButton1 becomes checked or unchecked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
    End Sub
End Class
