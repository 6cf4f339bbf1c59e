' Status-bar form, derived from MinetraGeneralXtraForm, whose bar items show the form name, the
' application version, the current user and a progress message. The form name, version and user
' captions are set through the property and the load handler.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.TOOLSNASA
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Data
Imports DevExpress.XtraCharts
Imports LORVAVEX.EVRERA.GLOBAL
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.BaseDatos
Imports System.Drawing
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports System.Windows.Forms
Imports DevExpress.DataAccess.Native.Sql
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.CORE
Public Class xCRC200010

    Inherits MinetraGeneralXtraForm
#Region " Declaraciones "
    ''' <summary>
    ''' Holds no value of its own; it reads and writes FormNameBarStaticItem's caption directly.
    ''' </summary>
    Public Property FormName() As String
        Get
            Return Me.FormNameBarStaticItem.Caption
        End Get
        Set(ByVal value As String)
            Me.FormNameBarStaticItem.Caption = value
        End Set
    End Property
#End Region


    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.VersionBarStaticItem.Caption = Application.ProductName + "   v." + Application.ProductVersion

        ' The user caption changes only when gUsuario exists and has a non-empty Nombre; otherwise
        ' it keeps its designer text.
        If gUsuario Is Nothing = False Then
            If String.IsNullOrEmpty(gUsuario.Nombre) = False Then
                Me.UserNameBarStaticItem.Caption = gUsuario.Nombre
            End If
        End If

    End Sub

    Public Sub SetProgramMessage(ByVal Message As String)

        Me.ProgramMessageBarStaticItem.Caption = Message

        ' Pumps pending window messages so the new caption repaints during long UI-thread work;
        ' queued events may also run before this returns.
        Application.DoEvents()

    End Sub



End Class
