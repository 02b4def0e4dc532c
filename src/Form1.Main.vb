' Holds the form-wide state shared by the partial Form1 files, such as editor flags and map
' drawing sizes, and provides the constructor, the program entry point and disposal.
Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    Dim tap_state As Byte = 0
    Dim dum(79) As Int16
    Dim tri_points(2) As Point
    ''' <summary>
    ''' Set to True by close_edit each time it writes a tree to the file.
    ''' </summary>
    Private edi_changes As Boolean = False
    Private runethe As Boolean = True
    Friend store_stat As Boolean = False
    Friend missing_marks(3) As String
    Private curr_section As Int16 = 0
    Private ignore_changes As Boolean = True
    Private edit_focus As Int16 = 0
    Private from_edit As Byte = 0
    Dim map_but_x(9) As Int16
    Dim map_but_s(9) As Boolean

    Dim blobb_size As Int16 = 2200
    Dim tri_size As Int16 = 2700
    Dim do_strip As Boolean = False
    Dim map_mode As Int16 = 0
    Dim avoid As Boolean = True
    Friend stringSize As SizeF = New SizeF
    Dim threshold As Integer = 500
    Dim map_running As Boolean = False
    Dim draw_interrupt As Byte = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Shared Sub Main()
        ' Runs the default instance My.Forms.Form1, so closing that form ends the application.
        Application.Run(My.Forms.Form1)
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer has created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
