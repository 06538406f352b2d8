' Shared substring helpers in the classic Left/Mid/Right style, where Mid positions count from 1
' and lengths too long for the string shorten to its end.
Option Explicit On
Imports System

Public Class VBStrings
	Public Shared Function Left(ByVal stTarget As String, ByVal iLength As Integer) As String
		' Left Substring

		If Not iLength > stTarget.Length Then
			Left = stTarget.Substring(0, iLength)
		Else
			Left = stTarget
		End If
	End Function

	Public Shared Function Mid(ByVal stTarget As String, ByVal iStart As Integer) As String
		' Mid substring to the end

		If Not iStart > stTarget.Length Then
			' Subtracting 1 turns the 1-based start into the zero-based index Substring expects.
			Mid = stTarget.Substring(iStart - 1)
		Else
			Mid = String.Empty
		End If
	End Function

	Public Shared Function Mid(ByVal stTarget As String, ByVal iStart As Integer, ByVal iLength As Integer) As String
		' Mid substring with start and length

		If Not iStart > stTarget.Length Then
			' Checks whether the last requested position fits. For example, Mid("hello", 4, 5)
			' needs position 8, so it returns "lo".
			If Not iStart + iLength - 1 > stTarget.Length Then
				Mid = stTarget.Substring(iStart - 1, iLength)
			Else
				Mid = stTarget.Substring(iStart - 1)
			End If
		Else
			Mid = String.Empty
		End If
	End Function

	Public Shared Function Right(ByVal stTarget As String, ByVal iLength As Integer) As String
		If Not iLength > stTarget.Length Then
			' For example, Right("hello", 2) starts at index 5 - 2 = 3, giving "lo".
			Right = stTarget.Substring(stTarget.Length - iLength)
		Else
			Right = stTarget
		End If
	End Function

End Class
