' Reads, writes and deletes named values under one subkey of a chosen registry root. By default
' that is the upper-cased product name under the local machine hive. Each public method reopens
' the key from the current rootKey and subKeyName fields, so changing them with the setters
' affects the next call. Failures are caught and turned into Nothing, False or 0. A message box is
' shown only when showErrors is set.
Imports Microsoft.Win32

Public Class RegistrySettings
    Private showErrors As Boolean
    Private subKeyName As String
    Private rootKey As RegistryKey

    Public Sub New()
        showErrors = False
        ' The upper-cased product name becomes a subkey path relative to rootKey.
        subKeyName = "" & Application.ProductName.ToUpper()
        rootKey = Registry.LocalMachine
    End Sub

    Public Function GetShowErrors() As Boolean
        Return showErrors
    End Function

    Public Sub SetShowErrors(ByVal value As Boolean)
        showErrors = value
    End Sub

    Public Function GetSubKeyName() As String
        Return subKeyName
    End Function

    Public Sub SetSubKeyName(ByVal value As String)
        subKeyName = value
    End Sub

    Public Function GetRootKey() As RegistryKey
        Return rootKey
    End Function

    Public Sub SetRootKey(ByVal value As RegistryKey)
        rootKey = value
    End Sub

    Public Function ReadValue(ByVal name As String) As String
        Dim root As RegistryKey = rootKey
        ' OpenSubKey without a writable flag opens read-only; a missing subkey returns Nothing, so
        ' no error is shown.
        Dim key As RegistryKey = root.OpenSubKey(subKeyName)
        If key Is Nothing Then
            Return Nothing
        Else
            Try
                ' GetValue returns Nothing for a missing name, which DirectCast passes through; a
                ' non-string value such as a DWORD throws and is reported below.
                Return DirectCast(key.GetValue(name.ToUpper()), String)
            Catch ex As Exception
                ShowError(ex, "" & name.ToUpper())
                Return Nothing
            End Try
        End If
    End Function

    Public Function WriteValue(ByVal name As String, ByVal value As Object) As Boolean
        Try
            Dim root As RegistryKey = rootKey
            ' CreateSubKey opens or creates the subkey writable, so the first write works without
            ' a prior setup step.
            Dim key As RegistryKey = root.CreateSubKey(subKeyName)
            key.SetValue(name.ToUpper(), value)
            Return True
        Catch ex As Exception
            ShowError(ex, "" & name.ToUpper())
            Return False
        End Try
    End Function

    Public Function DeleteValue(ByVal name As String) As Boolean
        Try
            Dim root As RegistryKey = rootKey
            Dim key As RegistryKey = root.CreateSubKey(subKeyName)
            If key Is Nothing Then
                Return True
            End If
            ' Registry value names are case-insensitive, so the name matches a value that
            ' WriteValue stored upper-cased; a missing name throws and yields False.
            key.DeleteValue(name)
            Return True
        Catch ex As Exception
            ShowError(ex, "" & subKeyName)
            Return False
        End Try
    End Function

    Public Function DeleteKey() As Boolean
        Try
            Dim root As RegistryKey = rootKey
            ' The key is opened only to test whether it exists, so deleting an absent subkey still
            ' returns True.
            Dim key As RegistryKey = root.OpenSubKey(subKeyName)
            If key IsNot Nothing Then
                ' DeleteSubKeyTree removes the subkey together with all its child keys and values.
                root.DeleteSubKeyTree(subKeyName)
            End If
            Return True
        Catch ex As Exception
            ShowError(ex, "" & subKeyName)
            Return False
        End Try
    End Function

    Public Function GetSubKeyCount() As Integer
        Try
            Dim root As RegistryKey = rootKey
            Dim key As RegistryKey = root.OpenSubKey(subKeyName)
            If key IsNot Nothing Then
                ' Counts only direct child subkeys, not deeper descendants.
                Return key.SubKeyCount
            End If
            Return 0
        Catch ex As Exception
            ShowError(ex, "" & subKeyName)
            Return 0
        End Try
    End Function

    Public Function GetValueCount() As Integer
        Try
            Dim root As RegistryKey = rootKey
            Dim key As RegistryKey = root.OpenSubKey(subKeyName)
            If key IsNot Nothing Then
                Return key.ValueCount
            End If
            Return 0
        Catch ex As Exception
            ShowError(ex, "" & subKeyName)
            Return 0
        End Try
    End Function

    Private Sub ShowError(ByVal ex As Exception, ByVal caption As String)
        ' Errors stay silent unless SetShowErrors(True) was called first.
        If showErrors Then
            MessageBox.Show(ex.Message, caption, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
    End Sub
End Class
