using System;
using System.IO;

namespace AutoCopy {  
public class CopyFile {
  public CopyFile() {
  }

  public void copyDirAndFile(string source,string target) {
  string[] dirs = Directory.GetDirectories(source);
  foreach(string item in dirs) {
    // Substring keeps the leading separator, so "C:\a\sub" yields "\sub" and appending it to
    // target needs no separator.
    string dir = item.Substring(item.LastIndexOf(Path.DirectorySeparatorChar));
    Directory.CreateDirectory(string.Format("{0}{1}",target,dir));
    this.copyDirAndFile(string.Format("{0}{1}",source,dir),string.Format("{0}{1}",target,dir));
    }
  string[] files = Directory.GetFiles(source);
  foreach(string file in files) {
    string filename = file.Substring(file.LastIndexOf(Path.DirectorySeparatorChar));
    // The true argument overwrites existing files in target.
    File.Copy(file,string.Format("{0}{1}",target,filename),true);
    }
  }
}
}
