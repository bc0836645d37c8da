Option Strict Off
Option Explicit On

Imports ApiState
Imports App.Stacking
Imports SystemPaths
Imports WritersBlocks.State
Imports WritersBlocks.Windowing

''' <summary>
''' The modules' jobs (M1-M3) and the Windows API calls (the kernel32 stand-in) that they and the
''' main window rest on.
''' </summary>
Public Class ModuleTests

    ''' <summary>
    ''' M1: a save pops every item top first and a load puts them back as they were, top on top.
    ''' </summary>
    <Fact> Public Sub StringStackSaveThenLoadKeepsTheOrder()
        DirectoryPaths.EnsureDataFolder()
        StringStack.Reset()
        StringStack.Push("bottom")
        StringStack.Push("middle")
        StringStack.Push("top")
        StringStack.SaveToFile()
        Assert.Equal(0S, StringStack.GetCount())
        StringStack.LoadFromFile()
        Assert.Equal(3S, StringStack.GetCount())
        Assert.Equal("top", StringStack.Pop())
        Assert.Equal("middle", StringStack.Pop())
        Assert.Equal("bottom", StringStack.Pop())
        Assert.Equal(0S, StringStack.GetCount())
    End Sub

    ''' <summary>
    ''' A push beyond the capacity grows it by a tenth of the count, but by at least 10.
    ''' </summary>
    <Fact> Public Sub StringStackGrowsByATenthButAtLeastTen()
        StringStack.Reset()
        StringStack.Initialize(250S)
        For index As Integer = 1 To 251
            StringStack.Push(CStr(index))
        Next
        Assert.Equal(276S, StringStack.Capacity)
        StringStack.Reset()
        StringStack.Initialize(10S)
        For index As Integer = 1 To 11
            StringStack.Push(CStr(index))
        Next
        Assert.Equal(21S, StringStack.Capacity)
        Assert.Equal("11", StringStack.Pop())
    End Sub

    ''' <summary>
    ''' DuplicateItems appends items 1 to Count in order, so the count doubles.
    ''' </summary>
    <Fact> Public Sub StringStackDuplicateDoublesTheCount()
        StringStack.Reset()
        StringStack.Push("a")
        StringStack.Push("b")
        StringStack.DuplicateItems()
        Assert.Equal(4S, StringStack.GetCount())
        Assert.Equal("b", StringStack.Pop())
        Assert.Equal("a", StringStack.Pop())
        Assert.Equal("b", StringStack.Pop())
        Assert.Equal("a", StringStack.Pop())
        Assert.Equal(0S, StringStack.GetCount())
    End Sub

    ''' <summary>
    ''' The LOGFONTA given to CreateFontIndirectA holds its 32-byte face name inline, after the 28
    ''' bytes of numbers: 60 bytes in all.
    ''' </summary>
    <Fact> Public Sub LogFontHoldsItsFaceNameInline()
        Assert.Equal(60, Runtime.InteropServices.Marshal.SizeOf(GetType(App.Interop.GdiNative.LogFont)))
        Assert.Equal(New IntPtr(28), Runtime.InteropServices.Marshal.OffsetOf(GetType(App.Interop.GdiNative.LogFont), "FaceName"))
    End Sub

    ''' <summary>
    ''' M2: the Windows and system folders come from the kernel32 stand-in (WINDIR, else C:\WINDOWS),
    ''' trimmed to the returned length, with one trailing backslash.
    ''' </summary>
    <Fact> Public Sub WindowsAndSystemFoldersEndInOneBackslash()
        Try
            Environment.SetEnvironmentVariable("WINDIR", Nothing)
            Assert.Equal("C:\WINDOWS\", DirectoryPaths.GetWindowsDirectoryPath())
            Assert.Equal(10.0F, ConfigState.DirectoryPathLength)
            Assert.Equal("C:\WINDOWS\system32\", DirectoryPaths.GetSystemDirectoryPath())
            Environment.SetEnvironmentVariable("WINDIR", "E:\")
            Assert.Equal("E:\", DirectoryPaths.GetWindowsDirectoryPath())
        Finally
            Environment.SetEnvironmentVariable("WINDIR", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' M3: each URL of a text on its own line.
    ''' </summary>
    <Fact> Public Sub ExtractUrlsPutsEachUrlOnItsOwnLine()
        Assert.Equal("http://a.example/page" & vbCrLf & "ftp://b.example" & vbCrLf, WindowHelper.ExtractUrls("see http://a.example/page and ""ftp://b.example"" too"))
    End Sub

    ''' <summary>
    ''' M3: CheckActiveRichText runs on the active blocks window of the main window the program
    ''' starts with.
    ''' </summary>
    <Fact> Public Sub CheckActiveRichTextRunsOnTheActiveBlocksWindow()
        Dim main = AppContext.MainFormAccessor.MainForm()
        If Not main.Visible Then main.Show()
        Application.DoEvents()
        AppSettings.mdiChildBlocks(AppSettings.BlockWindowIndex).Activate()
        Application.DoEvents()
        Assert.IsType(Of WB_4014D.frmBlocksNew)(main.ActiveMdiChild)
        WindowHelper.CheckActiveRichText()
    End Sub
End Class
