Imports System
Imports System.Collections.Specialized
Imports System.Text.RegularExpressions

Namespace CommandLine.Utility
#Region "Arguments Class"

#Region "Class Arguments"

'************************************************************************
'
' The Arguments class provides a simple way of retrieving command line
' arguments and switches from your application.
'
' Example:
'
' Command Line:
'
' TestApp.exe /File:SomeFile.txt /Foo
' ---------------------------------------
' In your Main method:
'
' Dim CommandLine As New Arguments(args)
'
' If CommandLine("File") IsNot Nothing Then
'     Console.WriteLine(CommandLine("File"))
' End If
'
' If CommandLine("Foo") IsNot Nothing Then
'     Console.WriteLine("Found /Foo!")
' End If
'
'************************************************************************

#End Region

Public Class Arguments

#Region "Member Variables"

    Private Parameters As StringDictionary

#End Region

#Region "Constructor"

    Public Sub New(Args() As String)

        Parameters = New StringDictionary

        ' The "=" or ":" splits only the first one after a switch, so a value such as "C:\a.txt"
        ' or "Re: news" stays whole.
        Dim Switch As Regex = New Regex("^-{1,2}|^/|(?<=^[-/][^=:]*)[=:]", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim Remover As Regex = New Regex("^['""]?(.*?)['""]?$", RegexOptions.IgnoreCase Or RegexOptions.Compiled)

        Dim Parameter As String = Nothing
        Dim Parts As String()

        '
        ' Valid parameters forms:
        ' {-,/,--}param{ ,=,:}((",')value(",'))
        ' Arguments with spaces in them must be quoted or they will confuse the program.
        '
        For Each Txt As String In Args

            ' Look for new parameters (-,/ or --) and a
            ' possible enclosed value (=,:)
            Parts = Switch.Split(Txt, 3)

            Select Case Parts.Length
                ' Found a value (for the last parameter 
                ' found (space separator))
                Case 1
                    If Not (Parameter Is Nothing) Then
                        If Not Parameters.ContainsKey(Parameter) Then
                            Parts(0) = Remover.Replace(Parts(0), "$1")

                            Parameters.Add(Parameter, Parts(0))
                        End If

                        Parameter = Nothing
                    End If

                    ' else Error: no parameter waiting for a value (skipped)
                Case 2
                    ' The last parameter is still waiting. 
                    ' With no value, set it to true.
                    If Not (Parameter Is Nothing) Then
                        If Not Parameters.ContainsKey(Parameter) Then Parameters.Add(Parameter, "true")
                    End If

                    Parameter = Parts(1)
                Case 3
                    ' The last parameter is still waiting. 
                    ' With no value, set it to true.
                    If Not (Parameter Is Nothing) Then
                        If Not Parameters.ContainsKey(Parameter) Then Parameters.Add(Parameter, "true")
                    End If

                    Parameter = Parts(1)

                    ' Remove possible enclosing characters (",')
                    If Not Parameters.ContainsKey(Parameter) Then
                        Parts(2) = Remover.Replace(Parts(2), "$1")
                        Parameters.Add(Parameter, Parts(2))
                    End If

                    Parameter = Nothing
            End Select
        Next

        ' In case a parameter is still waiting
        If Not (Parameter Is Nothing) Then
            If Not Parameters.ContainsKey(Parameter) Then Parameters.Add(Parameter, "true")
        End If
    End Sub

#End Region

#Region "Public Methods"

    Default Public ReadOnly Property Args(Param As String) As String
        Get
            Return Parameters(Param)
        End Get
    End Property

#End Region

End Class

#End Region
End Namespace
