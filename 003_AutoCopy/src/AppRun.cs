/*
 * Copies everything under the Files folder in the startup folder's parent into that parent folder,
 * overwriting existing files.
 */
using System;
using System.Windows.Forms;

namespace AutoCopy {
  public class AppRun {
    public AppRun() {
    }

    [STAThread]
    public static void Main() {
    string source = Application.StartupPath + "\\..\\Files\\";
    string target = Application.StartupPath + "\\..\\";
    CopyFile coFile = new CopyFile();
    coFile.copyDirAndFile(source,target);
    }
  }
}
