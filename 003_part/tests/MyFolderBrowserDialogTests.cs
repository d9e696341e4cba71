using System;
using System.IO;
using System.Reflection;
using Xunit;

public class MyFolderBrowserDialogTests
{
    [Fact]
    public void General1_c_WritesTheObjectsTextToTheConsole()
    {
        var saved = Console.Out;
        var writer = new StringWriter();
        Console.SetOut(writer);
        try
        {
            General1.c(42.5);
        }
        finally
        {
            Console.SetOut(saved);
        }
        Assert.Equal((42.5).ToString() + Environment.NewLine, writer.ToString());
    }

    private static string InitialPath(MyFolderBrowserDialog dialog)
    {
        object inner = typeof(MyFolderBrowserDialog)
            .GetField("m_InternalFolderBrowser", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(dialog);
        return (string)inner.GetType().GetField("m_InitialPath").GetValue(inner);
    }

    [Fact]
    public void SelectedPath_StartsInAnExistingFolder_AndFallsBackToDocumentsForAMissingOne()
    {
        string existing = Path.GetTempPath();
        string missing = Path.Combine(existing, Guid.NewGuid().ToString("N"));
        var dialog = new MyFolderBrowserDialog();

        dialog.SelectedPath = existing;
        Assert.Equal(existing, InitialPath(dialog));

        dialog.SelectedPath = missing;
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), InitialPath(dialog));
        // Setting only chooses the start folder; nothing is selected until the dialog returns.
        Assert.NotEqual(missing, dialog.SelectedPath);
    }
}
