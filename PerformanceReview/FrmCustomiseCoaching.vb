Option Strict On
Option Explicit On 
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports OleDb

''' <summary>
''' OK sets isOK and then closes through the Cancel handler, so isOK ends True only when OK was
''' clicked; every other way of closing leaves it False.
''' </summary>
Public Class FrmCustomiseCoaching

    Public isOK As Boolean = False

#Region " Buttons "

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        isOK = True
        ' isOK is set before this call, so closing the form through the Cancel handler keeps the
        ' confirmation.
        Me.btnCancel_Click(sender, e)
    End Sub

#End Region

End Class
