' Declares the form's constructor, disposal logic and fields for an OleDb connection, a Dbase
' object and three data tables.
Imports System
Imports System.Data.OleDb
Imports System.Data
Imports System.ComponentModel
Imports System.Management
Partial Public Class frmset
    Inherits System.Windows.Forms.Form

    Dim dmv As Boolean = True
    Dim seyip As Boolean = False
    Dim cn As OleDb.OleDbConnection
    Dim obj As Dbase
    Dim rs1 As New DataTable, rs2 As New DataTable, r2 As New DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Designer components are released only on an explicit Dispose, not during
            ' finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
End Class
