' Holds the form's shared state: product strings, the application folder, print file names,
' control flags, and lists and integer tables for storing form controls and grid data. The
' constructor builds the controls, and Dispose frees the component container before disposing the
' base form.
Option Explicit On
Option Strict Off

Imports System
Imports System.IO
Imports Microsoft
Imports Microsoft.Win32
Imports system.Drawing.Printing
Imports System.Reflection
Imports System.Diagnostics
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "フォームの初期設定"

#Region "宣言"

    '製品情報
    Public sAppName As String = "見積書作成君"
    Public sAppExe As String = "ValroTec"
    Public sAppVersion As String = "Ver 1.02"
    Public sDataFolder As String = "data101"
    Public sAppCopyright As String = "Copyright © 2015 Sample Works"
    ''' <summary>
    ''' Field initializers run before the constructor body, so sAppPath already holds the folder of
    ''' the running assembly when the controls are created.
    ''' </summary>
    Public sAppPath As String = IO.Path.GetDirectoryName( _
    System.Reflection.Assembly.GetExecutingAssembly().Location)
    Public sAppCost As String = "アプリケーションの登録を行います。" _
     & vbCrLf & vbCrLf & "登録後は、無料でお使い頂けます。" & vbCrLf

    Public iAppCost As Long = 0
    Public iAppLeft As Long
    Public iAppTop As Long
    Public sServer As String = "service.example"

    '印刷用
    Public sPrintTxt As String = "print.txt"
    Public sPrintHtm As String = "print.htm"
    Public sPrintData As String = ""

    '改行数
    Public iLines As Integer

    '制御
    Public iExit As Integer = 0
    Private iStart As Integer = 0

    'フォームコントロール格納
    Public _Button1 As New List(Of Button)
    Public _Label1 As New List(Of Label)
    Public _TextBox1 As New List(Of TextBox)
    Public _DataGridView1 As New List(Of DataGridView)
    ''' <summary>
    ''' VB array bounds are inclusive upper bounds, so New Integer(1, 4) gives a 2-by-5 table
    ''' indexed 0..1 by 0..4, and the same applies to the neighbouring tables.
    ''' </summary>
    Private _iGroupBox1 As Integer(,) = New Integer(1, 4) {}
    Private _iButton1 As Integer(,) = New Integer(1, 4) {}
    Private _iLabel1 As Integer(,) = New Integer(1, 4) {}
    Private _iTextBox1 As Integer(,) = New Integer(1, 4) {}
    Private _iDataGridView1 As Integer(,) = New Integer(1, 4) {}
    ''' <summary>
    ''' Bounds of 1 and 10 give 2 rows of 11 entries each.
    ''' </summary>
    Private _iDataGridView11 As Integer(,) = New Integer(1, 10) {}
    ''' <summary>
    ''' Both grid tables start as 2-by-2, indexed 0..1 in each dimension.
    ''' </summary>
    Public sDataGrid As String(,) = New String(1, 1) {}
    Public iDataGrid As Integer(,) = New Integer(1, 1) {}

#End Region

#End Region

    ''' <summary>
    ''' Code that touches controls must run after InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is freed only on explicit disposal and only if it exists, and Finally
            ' makes sure the base form is still disposed if that call throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

End Class
