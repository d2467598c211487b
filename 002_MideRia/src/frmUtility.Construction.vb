#Region "Imports"
Option Strict Off
Imports System.Data.Odbc
Imports MideRia.DB
Imports MideRia.DataBuilder
Imports MideRia.Utility
Imports MideRia.MideRia
Imports System.Security.Principal
Imports MideRia.clsTest
#End Region

Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers run after MyBase.New and before InitializeComponent, so these three forms
    ''' exist as soon as this form is constructed and keep their state for as long as this instance
    ''' lives.
    ''' </summary>
    Public f2 As New frmCopy            ' Declare frmCopy form
    Public f3 As New frmBuildOptions
    Public f4 As New frmEstimator
    ''' <summary>
    ''' Starts at 0 for every new instance of this form.
    ''' </summary>
    Public nIndex As Integer = 0

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' The base Form must be constructed before InitializeComponent creates and attaches the
        ' controls.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is False on the finalizer path, where other managed objects may already be
        ' finalized, so the component container is released only on an explicit Dispose.
        If disposing Then
            ' Guarded because components stays Nothing unless InitializeComponent assigned it.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Called on both paths so the base form always releases its window handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region
End Class
