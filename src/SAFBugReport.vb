' Holds the fields of one bug or problem report and shows them in frmReport. The constructor fills
' OS_Version from StartUp.GetSystemVersion. Callers then set the other public fields and call
' Show, which hands this object to the form.
Option Compare Text
Option Explicit On
Option Strict On
Option Infer On

Imports Mellaria.SAF.VB6Helper

Public Class SAFBugReport
    Enum enuSAFProblemFreq As Integer
        espOnce
        espSometimes
        espAlways
    End Enum

    Enum enuSAFProblemType As Integer
        espError
        espProblem
        espException
    End Enum
    Public UIType As String
    Public Actions As String
    Public ErrNum As Integer
    Public ErrSource As String
    Public ErrText As String
    Public User As String
    Public Version As String
    Public HWInfo As String
    Public PType As enuSAFProblemType
    Public PFreq As enuSAFProblemFreq
    Public DataBase As String
    Public DBType As String
    Public Owner As String
    Public Contact As String
    Public FromMail As String ' saatja (kliendi password)
    Public OS_Version As String
    Public CallStack As String
    Public hApp As Integer
    Public OpenForms As String
    Public LogFilePath As String
    Public LicenseInfo As String

    ''' <summary>
    ''' Reads the running process id on every call and is separate from the settable hApp field.
    ''' </summary>
    Public ReadOnly Property ProcessID As Integer
        Get
            ProcessID = Process.GetCurrentProcess().Id
        End Get
    End Property
    ''' <summary>
    ''' The form gets this instance through ErrInfo, ShowDialog blocks until the user closes it, and
    ''' the form is then disposed. The result is True whatever the user did.
    ''' </summary>
    Public Function Show() As Boolean
        Dim BR As New frmReport

        Application.EnableVisualStyles()
        With BR
            .ErrInfo = Me    'piisab sellest loll
            .ShowDialog()
            .Dispose()
        End With
        Return True
    End Function

    Private Sub Class_Initialize_Renamed()
        ' A failure leaves OS_Version unset instead of making the constructor throw.
        On Error Resume Next
        OS_Version = StartUp.GetSystemVersion()

    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
    End Sub
End Class
