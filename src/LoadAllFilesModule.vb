''' <summary>
''' Loads the saved inventory data for all fourteen character slots while a progress dialog is
''' shown. It removes the inventory tab pages for slots 2 through 14, clears SharedWrite, then calls
''' an inventory loader and an RE loader for each slot in order from 1 to 14 before closing the
''' dialog. The progress bar moves in coarse steps of ten rather than once per slot, so it reaches
''' 50 only after slot 4 and 100 after slot 14.
''' </summary>
Module LoadAllFilesModule

    Public Sub LoadAllFiles()

        DialogLoading.Show()
        DialogLoading.LoadingProgressBar.Value = 10

        ' Removal happens before any loader runs, so slots 2 to 14 start with no tab page in the
        ' control when their loaders are called.
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C2TabPage)
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C3TabPage)
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C4TabPage)
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C5TabPage)
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C6TabPage)
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C7TabPage)
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C8TabPage)
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C9TabPage)
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C10TabPage)
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C11TabPage)
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C12TabPage)
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C13TabPage)
        MainForm.TabControlInventory.TabPages.Remove(MainForm.C14TabPage)

        ' Cleared before the first loader runs, so slot 1's loaders start with SharedWrite false.
        SharedWrite = False

        LoadC1InvFile()
        DialogLoading.LoadingProgressBar.Value = 20

        LoadC1REFile()
        DialogLoading.LoadingProgressBar.Value = 30

        LoadC2InvFile()
        DialogLoading.LoadingProgressBar.Value = 40


        LoadC2REFile()


        LoadC3InvFile()

        LoadC3REFile()

        LoadC4InvFile()
        LoadC4REFile()
        DialogLoading.LoadingProgressBar.Value = 50

        LoadC5InvFile()
        LoadC5REFile()

        LoadC6InvFile()
        LoadC6REFile()

        LoadC7InvFile()
        LoadC7REFile()
        DialogLoading.LoadingProgressBar.Value = 60

        LoadC8InvFile()
        LoadC8REFile()

        LoadC9InvFile()
        LoadC9REFile()
        DialogLoading.LoadingProgressBar.Value = 70

        LoadC10InvFile()
        LoadC10REFile()

        LoadC11InvFile()
        LoadC11REFile()
        DialogLoading.LoadingProgressBar.Value = 80

        LoadC12InvFile()
        LoadC12REFile()

        LoadC13InvFile()
        DialogLoading.LoadingProgressBar.Value = 90
        LoadC13REFile()

        LoadC14InvFile()
        LoadC14REFile()
        DialogLoading.LoadingProgressBar.Value = 100

        ' Closed after slot 14's RE loader returns and the bar has been set to 100.
        DialogLoading.Close()

    End Sub
End Module
