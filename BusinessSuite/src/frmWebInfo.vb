' Shows a product news web page when the form loads and uses the last-write and last-access times
' of a marker file in the application data directory to decide when to show it again. With no
' marker file, it navigates at once and creates the file once the page completes. Otherwise it
' navigates only after more than 14 days since the recorded visit, or when rbForceOpen is set.
' fxCheckPageComplete blocks the UI thread, polling the browser each second.
Option Strict On
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Management
Imports System.Data.OleDb

Public Class frmWebInfo

    Dim clsNebula As New NebulaClassLibrary.NebulaClass
    Dim clsMDI As New clsMDIClass
    Dim sLastNewsDownloadDate As String
    Dim yLastNewsDownloadDate As Date
    Dim yLastNewsVisitDate As Date
    Dim dsXML As New DataSet
    Dim rwC As DataRow
    Dim iCount As Integer
    ''' <summary>
    ''' Set before the form loads to bypass the 14-day wait.
    ''' </summary>
    Friend rbForceOpen As Boolean
    Dim MDI As New mdiBusinessSuite

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With clsNebula
            If IO.File.Exists(MDI.APPLICATION_DATA_DIRECTORY & "FirstRunProgram.txt") Then
                yLastNewsDownloadDate = IO.File.GetLastWriteTime(MDI.APPLICATION_DATA_DIRECTORY & "FirstRunProgram.txt").Date
                yLastNewsVisitDate = IO.File.GetLastAccessTime(MDI.APPLICATION_DATA_DIRECTORY & "FirstRunProgram.txt").Date
                ' Example: a recorded visit 15 days ago gives 15 > 14, so the page opens.
                If DateDiff(DateInterval.Day, yLastNewsVisitDate, Today) > 14 Or rbForceOpen = True Then
                    webMain.Navigate(MDI.DOMAIN & "/News.aspx?ProductID=" & MDI.PRODUCT_ID.ToString & "&Version=" & MDI.PRODUCT_VERSION & "&OSVersion=" & Environment.OSVersion.Version.ToString)
                    If fxCheckPageComplete(5) Then
                        ' Dates are reset only when the page completed in time, so a failed load
                        ' is retried on the next open.
                        System.IO.File.SetLastWriteTime(MDI.APPLICATION_DATA_DIRECTORY & "FirstRunProgram.txt", Today)
                        System.IO.File.SetLastAccessTime(MDI.APPLICATION_DATA_DIRECTORY & "FirstRunProgram.txt", Today)
                    End If
                End If
            Else
                webMain.Navigate(MDI.DOMAIN & "/News.aspx?ProductID=" & MDI.PRODUCT_ID.ToString & "&Version=" & MDI.PRODUCT_VERSION & "&OSVersion=" & Environment.OSVersion.Version.ToString)
                If fxCheckPageComplete(5) Then
                    .存字串至文件檔(Today.ToString("yyy-MM-dd"), MDI.APPLICATION_DATA_DIRECTORY & "FirstRunProgram.txt")
                    System.IO.File.SetLastWriteTime(MDI.APPLICATION_DATA_DIRECTORY & "FirstRunProgram.txt", Today)
                End If
            End If
        End With
    End Sub

    Private Function fxCheckPageComplete(ByVal iSecond As Integer) As Boolean
        Try
            ' Reset on each call because the counter is a form field.
            iCount = 0
            Do
                iCount += 1
                System.Threading.Thread.Sleep(1000)
                Application.DoEvents()
            Loop Until webMain.ReadyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE Or iCount = iSecond
            ' With iSecond = 5, reaching five waits yields False.
            If iCount >= iSecond Then Return False
            Return True
        Catch ex As Exception
            ' Any exception counts as not complete.
            Return False
        End Try

    End Function


End Class
