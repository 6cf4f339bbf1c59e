Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects

''' <summary>
''' Menu form; every handler acts only while the base form's bEnableEvents flag is on.
''' </summary>
Public Class xESP130011

#Region " Class Variables Declaration "
    'Class Variables

    Private m_Projects As List(Of CLS_ProjectInfo)
    Private m_SelectedProject As CLS_ProjectInfo
#End Region

#Region " Constructor "

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

#End Region

#Region " Class Properties Definition "

    ''' <summary>
    ''' The setter keeps the caller's list reference, so later changes to that list are seen here.
    ''' </summary>
    Public Property Projects() As List(Of CLS_ProjectInfo)
        Get
            Return m_Projects
        End Get
        Set(ByVal value As List(Of CLS_ProjectInfo))
            m_Projects = value
        End Set
    End Property

    Public Property SelectedProject() As CLS_ProjectInfo
        Get
            Return m_SelectedProject
        End Get
        Set(ByVal Value As CLS_ProjectInfo)
            m_SelectedProject = Value
        End Set

    End Property
#End Region

#Region " Form Events "

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' bStart is cleared during loading and set back to True in Finally, so it only blocks a
        ' nested Load while this one runs.
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.SetProgramMessage("Loading form, please wait ...")
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Try
                Finally
                    'Finally is essencial to restore the focus to the original status of
                    'form and turn on the events of the form
                    Me.bStart = True
                    Me.bEnableEvents = True
                    Me.SetProgramMessage(String.Empty)
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                End Try
            End If
        End If
    End Sub
#End Region

#Region " Buttons Events "

    ''' <summary>
    ''' The bEnableEvents check turns away a second click while the backup is still running; any
    ''' exception is only shown in a message box, and the Finally always turns events back on.
    ''' </summary>
    Private Sub btnBackup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btHistorico.Click
        If Me.bEnableEvents Then
            '**** turn off all events ****
            Me.bEnableEvents = False

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Try
                'Here get into the code of each function that btHistorico execute

                Dim loClase As New LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Backup
                loClase.ExecuteBackUp()

                'End Code
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(String.Format("Error: {0}", ex.Message))
            Finally
                'Finally is essencial to turn on the events of the form
                'and to restore the focus to default value at the end of process
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub


    Private Sub btnInfProyectos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInfProyectos.Click
        If Me.bEnableEvents Then
            '**** turn off all events ****
            Me.bEnableEvents = False

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Try
                'Here get into the code of each function that btnInfProyectos execute

                Dim frmChild As New SP130011

                ' Without an MDI parent the list opens modally, so events stay off until it
                ' closes; inside an MDI parent Show returns at once and events come back on while
                ' the list is still open.
                If MdiParent Is Nothing Then

                    frmChild.ShowDialog()
                    frmChild.Dispose()

                Else

                    frmChild.MdiParent = Me.MdiParent
                    frmChild.Show()

                End If

                'End Code
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(String.Format("Error: {0}", ex.Message))
            Finally
                'Finally is essencial to turn on the events of the form
                'and to restore the focus to default value at the end of process
                Me.SetProgramMessage(String.Empty)
                Me.bEnableEvents = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

#End Region

End Class
