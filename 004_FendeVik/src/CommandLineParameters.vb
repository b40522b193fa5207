#Region " Imports "

#End Region

''' <summary>Handles checking the command line parameters for vaild values (files, folders, etc)</summary>
Public Module CommandLineParameters

    ''' <summary>Used to track if the application is supposed to auto login or wait for the user.</summary>
    ''' <remarks>This is setup by the CheckParamters method.</remarks>
    Public AutoLogin As Boolean = False

    ''' <summary>Used to track if we should start the dashboard using a DashboardID or not.</summary>
    ''' <remarks> This is setup by the CheckParameters method.</remarks>
    Public AutoRunDashboardID As Integer = 0

    ''' <summary>Used to track if we should autorefresh the dashboard.</summary>
    Public AutoRefreshDashboard As Boolean = False
    Public AutoRefreshDashboardTime As Integer = 1

    ''' <summary>When call this method we will grab all the command line parameters passed to the exe
    ''' and update all the neccesary variables.</summary>
    Public Sub CheckParameters()

        Dim cmdLines() As String
        cmdLines = System.Environment.GetCommandLineArgs

        For Each cmdLn As String In cmdLines
            'Assume all command line params are in a format like /ParameterName:value
            If cmdLn.IndexOf("/") = 0 Then
                If cmdLn.IndexOf(":") >= 2 Then
                    If cmdLn.Length >= 4 Then
                        Dim l_cmdName As String = Mid(cmdLn, 2, cmdLn.IndexOf(":") - 1)
                        l_cmdName = l_cmdName.ToUpper()
                        Dim l_cmdValue As String = Mid(cmdLn, Len(l_cmdName) + 3)

                        Select Case l_cmdName
                            Case "AUTOLOGIN"
                                If l_cmdValue.ToUpper = "1" OrElse l_cmdValue.ToUpper = "YES" Then
                                    AutoLogin = True
                                End If
                            Case "DASHBOARDID"
                                Try
                                    AutoRunDashboardID = CInt(l_cmdValue)
                                Catch ex As Exception
                                    AutoRunDashboardID = 0
                                End Try
                            Case "AUTOREFRESH"
                                Try
                                    AutoRefreshDashboard = True
                                    AutoRefreshDashboardTime = CInt(l_cmdValue)

                                Catch ex As Exception
                                    AutoRefreshDashboard = False
                                    AutoRefreshDashboardTime = 1
                                End Try

                        End Select


                    End If

                End If

            End If
        Next

    End Sub

End Module
