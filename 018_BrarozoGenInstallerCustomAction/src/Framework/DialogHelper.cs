namespace Brarozo.GenInstaller.CustomAction.Framework
{
  using System;
  using System.Collections.Generic;
  using System.Linq;
  using System.Text;
  using Brarozo.IfxLite;

  /// <summary>
  /// Maps InstallerDialog values to their description text and back, and converts the dialog
  /// history stack to and from a "|"-separated string.
  /// </summary>
  public static class DialogHelper
  {
    private static Dictionary<string, InstallerDialog> _dialogTextToEnum;
    private static Dictionary<InstallerDialog, string> _enumToDialogText;
    private static string UNKNOWN_TEXT;
    
    static DialogHelper()
    {
      // Text lookups ignore case. Add throws if two enum values share a description, so
      // descriptions must be unique.
      _dialogTextToEnum = new Dictionary<string, InstallerDialog>(StringComparer.OrdinalIgnoreCase);
      _enumToDialogText = new Dictionary<InstallerDialog, string>();
      
      UNKNOWN_TEXT = InstallerDialog.NoDialogShown.ToDescription();

      string dialogText = string.Empty;
      foreach (var dlg in  Enum.GetValues(typeof(InstallerDialog)))
      {
        dialogText = ((InstallerDialog) dlg).ToDescription();
        _dialogTextToEnum.Add(dialogText, (InstallerDialog) dlg);
        _enumToDialogText.Add((InstallerDialog)dlg, dialogText);
      }
    }

    /// <summary>
    /// The two placeholder states are not real dialogs.
    /// </summary>
    public static bool IsAnActualDialog(this InstallerDialog dlg)
    {
      return dlg != InstallerDialog.InitialisingInstaller 
          && dlg != InstallerDialog.NoDialogShown;
    }

    public static string ToDialogText(this InstallerDialog dlg)
    {
      string result = UNKNOWN_TEXT;

      if (_enumToDialogText.ContainsKey(dlg))
      {
        result = _enumToDialogText[dlg];
      }

      return result;
    }

    /// <summary>
    /// Leading and trailing spaces are trimmed. Unknown text maps to NoDialogShown. A null string
    /// throws.
    /// </summary>
    public static InstallerDialog ToDialogEnum(this string dlgText)
    {
      InstallerDialog result = InstallerDialog.NoDialogShown;
      if (_dialogTextToEnum.ContainsKey(dlgText.Trim()))
      {
        result = _dialogTextToEnum[dlgText.Trim()];
      }
      
      return result;
    }

    /// <summary>
    /// Rebuild stack from generated string
    /// </summary>
    public static Stack<InstallerDialog> PopulateStack(string stackAsText)
    {
      Stack<InstallerDialog> result = new Stack<InstallerDialog>();

      // Null, empty or whitespace text gives an empty stack.
      if (!string.IsNullOrWhiteSpace(stackAsText))
      { // Reassemble the stack from saved text array, with oldest first i.e. bottom first


        // Empty segments are dropped, so "A||B" gives two entries.
        string[] dlgArray = stackAsText.Split(new string[] {"|"}, StringSplitOptions.RemoveEmptyEntries);
        foreach (var dlg in dlgArray)
        {
          // Items are pushed oldest first, so the last text entry ends up on top of the stack.
          result.Push(DialogHelper.ToDialogEnum(dlg));
        }
      }

      return result;
    }

    /// <summary>
    /// Create a string from the dialog stack.   This puts the bottom most dialog as first element
    /// in a stream seperated list, if the stack is not empty.   Otherwise returns empty string.
    /// </summary>
    public static string ConvertStackToString(Stack<InstallerDialog> stack, IInstallTraceLog helper)
    {
      string result = string.Empty;

      if (stack.Count != 0)
      { // Write the current dialog stack to text format for saving
        StringBuilder stackAsTxt = new StringBuilder();

        
        // Create a formatted copy of the stack, so that it can be persisted between CCPs as needed.
        helper.TraceMessage("Stack Count={0}", stack.Count);

        // ToArray puts the top (newest) item at index 0, so the loop walks from the end to reach
        // the oldest first.
        InstallerDialog[] stackAsArray = stack.ToArray();

        // The loop stops before index 0 so the newest item is appended last without a trailing
        // "|". Example: a stack with C on top of B on top of A gives "A|B|C".
        for (int i = stackAsArray.Count() - 1; i > 0; i--)
        { // Copy the items in the Stack, from oldest to newest
          helper.TraceMessage("Stack[{0}] = {1} ({2})", i, stackAsArray[i], DialogHelper.ToDialogText(stackAsArray[i]));

          stackAsTxt.Append(DialogHelper.ToDialogText(stackAsArray[i])).Append("|");
        }
        helper.TraceMessage("Stack[0] = {0} ({1})", stackAsArray[0], DialogHelper.ToDialogText(stackAsArray[0]));

        stackAsTxt.Append(DialogHelper.ToDialogText(stackAsArray[0])); // Last value has no seperator
        
        result = stackAsTxt.ToString();
      }

      return result;
    }
  }

}
