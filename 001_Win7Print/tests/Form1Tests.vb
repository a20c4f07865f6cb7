Imports Microsoft.Win32

Public Class Form1Tests

    ''' <summary>
    ''' The trailing backslash lets a subkey name be appended to form the full path that Registry
    ''' expects.
    ''' </summary>
    Private Const InternetExplorer = "HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\"

    <Theory>
    <InlineData(True, "yes")>
    <InlineData(False, "no")>
    Public Sub SetBothPrintBGColorsWritesTheFlagToMainAndPageSetup(printBackground As Boolean, expected As String)
        ' The registry is read only after End Using disposes the form, so the write must already
        ' have happened by then.
        Using form As New Form1()
            form.mustPrintBGColors = printBackground
            form.setBothPrintBGColors()
        End Using

        Assert.Equal(expected, Registry.GetValue(InternetExplorer & "Main", "Print_Background", Nothing))
        Assert.Equal(expected, Registry.GetValue(InternetExplorer & "PageSetup", "Print_Background", Nothing))
    End Sub

    <Theory>
    <InlineData("Yes, always", "yes")>
    <InlineData("NO", "no")>
    <InlineData("Auto", "auto")>
    Public Sub GetPrintBGColorsNormalizesTheStoredValue(stored As String, expected As String)
        ' The cases need case folded and trailing text dropped: "Yes, always" gives "yes" and "NO"
        ' gives "no".
        Registry.SetValue(InternetExplorer & "Main", "Print_Background", stored)

        Using form As New Form1()
            Assert.Equal(expected, form.getPrintBGColors("Main"))
        End Using
    End Sub

    <Fact>
    Public Sub AHeaderThatWasMissingIsMissingAgainAfterTheRestore()
        Dim pageSetup = InternetExplorer & "PageSetup"
        ' DeleteValue with False ignores an already absent header, so the test always starts with
        ' none.
        Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\PageSetup").DeleteValue("header", False)

        Using form As New Form1()
            Dim oldHeader As String = form.OpenRegKey(pageSetup, "header")
            form.writeRegKey(pageSetup, "header", "")
            ' Putting back what OpenRegKey gave for the missing header must delete the value, not
            ' store an empty string.
            form.writeRegKey(pageSetup, "header", oldHeader)
        End Using

        Assert.Null(Registry.GetValue(pageSetup, "header", Nothing))
    End Sub

End Class
