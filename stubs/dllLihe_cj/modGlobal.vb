' Stand-in for the maker's library dllLihe_cj: the program's shared settings.
Imports System.Drawing

Public Module modGlobal
    ''' <summary>The program's folder, without a trailing separator.</summary>
    Public shaDefaultPath As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
    ''' <summary>The current data set's folder and name.</summary>
    Public shaDataConllPath As String = ""
    Public shaDataConllName As String = ""
    ''' <summary>The open connection to the current data set's JL.sdf, or Nothing.</summary>
    Public zo_JLConnObj As Common.DbConnection
    ''' <summary>The screen's size setting in percent.</summary>
    Public shaSysSizeLarge As Integer = 100

    ''' <summary>Lays out a grid; here it only gives the grid the program's font.</summary>
    Public Sub z_CtrlsBuju_Grid(ByVal oGrid As DataGridView)
        oGrid.Font = New Font(claPubunit.cjFontType, claPubunit.cjFontSize)
    End Sub
End Module

Public Class claPubunit
    ''' <summary>The program's font: the system's default.</summary>
    Public Shared cjFontType As String = SystemFonts.DefaultFont.Name
    Public Shared cjFontSize As Single = SystemFonts.DefaultFont.Size
End Class
