/*
 * Static helpers for files and processes on the local machine. They launch files, embed another
 * program's top-level window inside a form through user32 calls, read and write whole files as
 * byte arrays, GZip one file, detect a text file's byte order mark, build unique time-stamped file
 * names, list or delete files by extension pattern, download over HTTP and strip characters from
 * file names. OpenExeInMe is the one chain: it starts the program, waits for it to go idle, has
 * InstanceToWnd walk the top-level windows for one owned by the new process id, and reparents that
 * window. Several methods report failures in a message box instead of throwing, so their callers
 * get null or no file rather than an exception.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.IO;
using System.Diagnostics;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;
using System.Windows.Forms;
using System.Net;
using System.IO.Compression;

namespace MELSALIN.Common
{
    /// <summary>
    /// 操作系统主机上的文件信息的静态类
    /// </summary>
    public static class FilePlus
    {
        /// <summary>
        /// 以获取目标窗体的下一个窗体
        /// </summary>
        private const Int16 GW_HWNDNEXT = 2;

        #region ***参数设定和DLL类方法定义***

        /// <summary>
        /// 获得窗体所属的进程ID
        /// </summary>
        /// <param name="hwnd"></param>
        /// <param name="lpdwProcessId"></param>
        /// <returns></returns>
        [DllImport("user32", EntryPoint = "GetWindowThreadProcessId")]
        private static extern int GetWindowThreadProcessId(int hwnd, ref int lpdwProcessId);

        /// <summary>
        /// 获得父窗体
        /// </summary>
        /// <param name="hwnd"></param>
        /// <returns></returns>
        [DllImport("user32", EntryPoint = "GetParent")]
        private static extern int GetParent(int hwnd);

        /// <summary>
        /// 判断是否有窗体
        /// </summary>
        /// <param name="lpClassName"></param>
        /// <param name="lpWindowName"></param>
        /// <returns></returns>
        [DllImport("user32", EntryPoint = "FindWindow")]
        private static extern int FindWindow(int lpClassName, int lpWindowName);

        /// <summary>
        /// 获得下一个窗体
        /// </summary>
        /// <param name="hwnd"></param>
        /// <param name="wCmd"></param>
        /// <returns></returns>
        [DllImport("user32", EntryPoint = "GetWindow")]
        private static extern int GetWindow(int hwnd, int wCmd);

        /// <summary>
        /// 嵌入父窗体
        /// </summary>
        /// <param name="hWndChild"></param>
        /// <param name="hWndNewParent"></param>
        /// <returns></returns>
        [DllImport("user32", EntryPoint = "SetParent")]
        private static extern int SetParent(int hWndChild, int hWndNewParent);
        #endregion


        /// <summary>
        /// 打开目标文件
        /// </summary>
        /// <param name="StrFileName">文件名</param>
        public static void OpenFile(string StrFileName)
        {
            // Exceptions from Process.Start, such as a missing file, propagate to the caller.
            Process.Start(StrFileName);
        }

        /// <summary>
        /// 打开目标文件附带参数
        /// </summary>
        /// <param name="StrFileName">文件名</param>
        /// <param name="strArguments">附带参数</param>
        public static void OpenFile(string StrFileName, string strArguments)
        {
            // The arguments are passed as one command-line string, so quoting of paths that
            // contain spaces is up to the caller.
            Process.Start(StrFileName, strArguments);
        }

        /// <summary>
        /// 通过进程ID获取进程主窗体
        /// </summary>
        /// <param name="target_pid">进程ID</param>
        /// <returns></returns>
        private static int InstanceToWnd(int target_pid)
        {
            // FindWindow with neither a class nor a title returns the first top-level window,
            // which is where the walk through the window list starts.
            int hwnd = FindWindow(0, 0);
            //先找到一个可用窗体
            int instance = 0;
            // The loop steps through sibling windows with GetWindow(GW_HWNDNEXT) until it returns
            // 0 at the end of the list, and 0 is returned when no window matched.
            while (hwnd != 0)
            {
                // Only windows without a parent are tested, so child controls are skipped and the
                // first parentless window found for the process is taken as its main window.
                if (GetParent(hwnd) == 0)
                {
                    GetWindowThreadProcessId(hwnd, ref instance);
                    //在通过进程ID获得进程主窗口
                    if (instance == target_pid)
                        return hwnd;
                    //如果当前进程ID等于目标进程ID则返回目标进程主窗体，不等则下寻
                }
                hwnd = GetWindow(hwnd, GW_HWNDNEXT);
            }
            return 0;
        }

        /// <summary>
        /// 打开能嵌入到我的窗体里的程序
        /// </summary>
        /// <param name="ProgrameName">目标程序的全路径</param>
        /// <param name="ParentForm">要嵌入的目标窗体</param>
        public static void OpenExeInMe(string ProgrameName, Form ParentForm)
        {
            // Interaction.Shell returns the started process id. A result of 0 means the program
            // did not start, so an error box is shown and nothing is embedded.
            int id_ParentForm = Interaction.Shell(ProgrameName, AppWinStyle.NormalFocus);
            if (id_ParentForm == 0)
            {
                Interaction.MsgBox("应用程序打开错误！", MsgBoxStyle.Critical, "错误");
                return;
            }
            // Waits until the new process is idle, so its main window exists before the search.
            try
            {
                // WaitForInputIdle throws InvalidOperationException when the process has no
                // message loop or has exited, and GetProcessById throws ArgumentException when the
                // process is no longer running. Both are ignored, and the window search runs
                // anyway.
                Process.GetProcessById(id_ParentForm).WaitForInputIdle();
            }
            catch (InvalidOperationException)
            {
            }
            catch (ArgumentException)
            {
            }
            // InstanceToWnd gives 0 when no parentless window of that process turned up in the
            // walk.
            int subForm = InstanceToWnd(id_ParentForm);
            // SetParent makes the form the parent of the program's window, so the window is shown
            // inside the form.
            SetParent(subForm, ParentForm.Handle.ToInt32());
        }

        /// <summary>
        /// 将文件转换成二进制数组
        /// </summary>
        /// <param name="filename">文件名</param>
        /// <returns></returns>
        public static Byte[] FileToBytes(string filename)
        {
            try
            {
                // The whole file is read in a single Read into an array sized to the file's
                // length. Any failure, such as a missing file, is shown in a message box and null
                // is returned instead, so callers must check for null.
                FileStream fs = new FileStream(filename, FileMode.Open, FileAccess.Read);
                Byte[] temp = new Byte[fs.Length];
                fs.Read(temp, 0, (int)fs.Length);
                fs.Close();
                return temp;
            }
            catch (Exception e)
            {
                Interaction.MsgBox("文件转换成二进制数组时发生错误,错误描述：" + e.Message, MsgBoxStyle.Critical, "错误");
                return null;
            }
        }
        /// <summary>
        /// 将二进制数组转换保存成文件
        /// </summary>
        /// <param name="Bytes">二进制数组</param>
        /// <param name="filename">文件名</param>
        public static void BytesToFile(Byte[] Bytes, string filename)
        {
            try
            {
                // FileMode.Create replaces an existing file or creates a new one. Any failure,
                // including a null array, ends in a message box and the method returns normally.
                FileStream fs = new FileStream(filename, FileMode.Create, FileAccess.Write);
                fs.Write(Bytes, 0, Bytes.Length);
                fs.Close();
            }
            catch (Exception e)
            {
                Interaction.MsgBox("二进制数组转换成文件时发生错误,错误描述：" + e.Message, MsgBoxStyle.Critical, "错误");
            }
        }

        /// <summary>
        /// 压缩文件
        /// </summary>
        /// <param name="sourceFile">源文件</param>
        /// <param name="destinationFile">压缩后生成的目标文件</param>
        public static void CompressFile(string sourceFile, string destinationFile)
        {
            // A missing source is thrown as FileNotFoundException before any stream is opened.
            // Exceptions inside the try other than ApplicationException also reach the caller,
            // after the finally block has closed the streams.
            if (!System.IO.File.Exists(sourceFile))
                throw new System.IO.FileNotFoundException();

            byte[] buffer = null;
            System.IO.FileStream sourceStream = null;
            System.IO.FileStream destinationStream = null;
            GZipStream compressedStream = null;
            try
            {
                // read the source file into a byte array
                sourceStream = new System.IO.FileStream(sourceFile, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read);
                buffer = new byte[sourceStream.Length];
                // A short read raises ApplicationException, which the catch below turns into a
                // message box before the destination file has been created.
                int checkCounter = sourceStream.Read(buffer, 0, buffer.Length);
                if (checkCounter != buffer.Length)
                {
                    throw new ApplicationException();
                }
                destinationStream = new System.IO.FileStream(destinationFile, System.IO.FileMode.Create, System.IO.FileAccess.Write);
                // leaveOpen is true, so closing the GZipStream does not close destinationStream;
                // that is why the finally block closes them separately.
                compressedStream = new GZipStream(destinationStream, CompressionMode.Compress, true);
                // Because there is no direct file mapping we need to simply write the bytes over
                // to simulate the file compression.
                compressedStream.Write(buffer, 0, buffer.Length);
            }
            catch (ApplicationException ex)
            {
                MessageBox.Show(ex.Message, "压缩文件时发生错误：", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                // make sure we allways close all streams
                if (sourceStream != null)
                    sourceStream.Close();
                // The GZip stream is closed before its destination because closing it writes the
                // remaining compressed data and the GZip trailer into destinationStream. Closing
                // the file stream first would leave nowhere to write them.
                if (compressedStream != null)
                    compressedStream.Close();
                if (destinationStream != null)
                    destinationStream.Close();
            }
        }

        /// <summary>
        /// 解压文件
        /// </summary>
        /// <param name="sourceFile">源文件</param>
        /// <param name="destinationFile">解压后生成的目标文件</param>
        public static void DecompressFile(string sourceFile, string destinationFile)
        {
            if (!System.IO.File.Exists(sourceFile))
                throw new System.IO.FileNotFoundException();
            System.IO.FileStream sourceStream = null;
            System.IO.FileStream destinationStream = null;
            GZipStream decompressedStream = null;
            byte[] quartetBuffer = null;
            try
            {
                sourceStream = new System.IO.FileStream(sourceFile, System.IO.FileMode.Open);
                decompressedStream = new GZipStream(sourceStream, CompressionMode.Decompress, true);
                quartetBuffer = new byte[4];
                // offset = (length of the source file) - 4 bytes
                int position = (int)sourceStream.Length - 4;
                sourceStream.Position = position;
                sourceStream.Read(quartetBuffer, 0, 4);
                // Rewinding to 0 is needed because the GZipStream reads from the same sourceStream
                // and must start at the GZip header.
                sourceStream.Position = 0;
                int checkLength = BitConverter.ToInt32(quartetBuffer, 0);
                // The extra 100 bytes leave room for a full 100-byte read near the end. For
                // example, a stored length of 250 gives a 350-byte buffer; reads fill roughly
                // offsets 0-99, 100-199 and 200-249, and the next read returns 0.
                byte[] buffer = new byte[checkLength + 100];
                int offset = 0;
                int total = 0;
                // offset and total always advance together. The loop ends when Read returns 0,
                // which marks the end of the decompressed data.
                while (true)
                {
                    int bytesRead = decompressedStream.Read(buffer, offset, 100);
                    if (bytesRead == 0)
                        break;
                    offset += bytesRead;
                    total += bytesRead;
                }
                destinationStream = new System.IO.FileStream(destinationFile, System.IO.FileMode.Create);
                // Only the bytes actually decompressed are written, not the unused tail of the
                // buffer, and FileMode.Create above replaces any existing file.
                destinationStream.Write(buffer, 0, total);
                destinationStream.Flush();
            }
            catch (ApplicationException ex)
            {
                // Only ApplicationException is caught here. File and GZip format errors from the
                // try reach the caller after the finally block runs.
                MessageBox.Show(ex.Message, "解压文件时发生错误：", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                // make sure we allways close all streams
                if (sourceStream != null)
                    sourceStream.Close();
                if (decompressedStream != null)
                    decompressedStream.Close();
                if (destinationStream != null)
                    destinationStream.Close();
            }
        }

        /// <summary>
        /// 获取文本文件的内容
        /// </summary>
        /// <param name="filePath">文件名</param>
        /// <returns></returns>
        public static string GetFileContant(string filePath)
        {
            // FileShare.ReadWrite lets the file be read while another process has it open for
            // writing.
            using (FileStream fs = new FileStream(filePath, FileMode.Open,
                FileAccess.Read, FileShare.ReadWrite))
            {
                Byte[] temp = new Byte[fs.Length];
                fs.Read(temp, 0, (int)fs.Length);
                fs.Close();
                // The bytes are decoded with Encoding.Default whatever byte order mark they start
                // with; GetFileEncoding is the separate way to detect one.
                return System.Text.Encoding.Default.GetString(temp);
            }
        }

        /// <summary>
        /// 获取文本文件的编码格式
        /// </summary>
        /// <param name="filePath">文件名</param>
        /// <returns>取得的编码格式</returns>
        public static System.Text.Encoding GetFileEncoding(string filePath)
        {
            using (FileStream fs = new FileStream(
                filePath, FileMode.Open, FileAccess.Read, FileShare.Read))
            {
                if (fs.CanRead)
                {
                    //操作流的头四个字节用来判断编码格式
                    //如果前两个字节是FF和FE，那么是Unicode 的little endian格式
                    //如果前两个字节是FE和FF，那么是Unicode 的big endian 格式
                    //如果前三个字节是EF，BB和BF，那么是UTF8 
                    byte[] bs = new byte[4];
                    // A file shorter than four bytes leaves the unread slots at zero, so none of
                    // the marks below match and Encoding.Default is returned.
                    fs.Read(bs, 0, 4);
                    //从第一个字节开始检验，这里是小尾部顺序
                    if (bs[0] == 0xff && bs[1] == 0xfe)
                    {
                        return System.Text.Encoding.Unicode;
                    }
                    if (bs[0] == 0xfe && bs[1] == 0xff)
                    {
                        return System.Text.Encoding.BigEndianUnicode;
                    }
                    // This check comes last and needs three bytes, EF BB BF.
                    if (bs[0] == 0xef && bs[1] == 0xbb && bs[2] == 0xbf)
                    {
                        return System.Text.Encoding.UTF8;
                    }
                }
            }
            // Any file without one of the three marks above falls back to Encoding.Default.
            return System.Text.Encoding.Default;
        }

        /// <summary>
        /// 得到不同名的文件名
        /// </summary>
        /// <param name="path">文件夹</param>
        /// <param name="fileNameExt">文件扩展名</param>
        /// <returns></returns>
        public static string GetNotExistFile(string path, string fileNameExt)
        {
            // Makes sure path ends in a backslash and the extension starts with a dot, so "txt"
            // and ".txt" give the same result. An empty extension makes Substring throw
            // ArgumentOutOfRangeException.
            path = Strings.Right(path, 1) == "\\" ? path : path + "\\";
            fileNameExt = fileNameExt.Substring(0, 1) == "." ? fileNameExt : "." + fileNameExt;
            string newFileName = "";
            // The name is rebuilt from the current time until no file with that name exists, so a
            // clash is resolved by waiting for the clock to move on.
            do
            {
                DateTime now = DateTime.Now;
                // The name is yyyyMMddHHmmss plus three millisecond digits. Each field is
                // zero-padded by prefixing zeros and keeping the rightmost digits: hour 9 gives
                // "009" and then "09", and millisecond 7 gives "0007" and then "007".
                newFileName = now.Year.ToString()
                + Strings.Right("00" + now.Month.ToString(),
                                2)
                + Strings.Right("00" + now.Day.ToString(),
                                2);
                newFileName = newFileName
                        + Strings.Right("00" + now.Hour.ToString(),
                                        2)
                        + Strings.Right("00" + now.Minute.ToString(),
                                        2)
                        + Strings.Right("00" + now.Second.ToString(),
                                        2);
                newFileName += Strings.Right("000" + now.Millisecond.ToString(),
                                3);
            } while (File.Exists(path + newFileName + fileNameExt));
            return path + newFileName + fileNameExt;
        }

        /// <summary>
        /// 删除文件，忽略错误
        /// </summary>
        /// <param name="path"></param>
        /// <param name="fileNameExt"></param>
        public static void PatchDeleteFile(string path, string fileNameExt)
        {
            // The extension goes through GetFiles, so "txt", ".txt" and "*.txt" match the same
            // files, in the given folder only. Errors while listing the folder are not caught.
            string[] files = FilePlus.GetFiles(path, fileNameExt);
            for (int i = 0; i < files.Length; i++)
            {
                // Each delete has its own try, so a file that cannot be deleted is skipped and the
                // rest are still attempted.
                try
                {
                    File.Delete(files[i]);
                }
                catch
                {
                }
            }
        }

        /// <summary>
        /// 批量获取文件
        /// </summary>
        /// <param name="path">文件夹</param>
        /// <param name="extName">含通配符或不含的扩展名数组</param>
        /// <returns></returns>
        public static string[] GetFiles(string path, string[] extName)
        {
            System.Collections.ArrayList list = new System.Collections.ArrayList();
            // Results are appended in the order of extName, so overlapping patterns can list the
            // same file twice.
            foreach (string ext in extName)
            {
                string[] files = GetFiles(path, ext);
                if (files.Length > 0)
                {
                    list.AddRange(files);
                }
            }
            string[] result = new string[list.Count];
            // Copies the ArrayList into a typed string array; an empty extName array yields an
            // empty result.
            Array.Copy((Array)list.ToArray(), result, list.Count);
            return result;
        }

        /// <summary>
        /// 获取文件
        /// </summary>
        /// <param name="path">文件夹</param>
        /// <param name="extName">含通配符或不含的扩展名</param>
        /// <returns></returns>
        public static string[] GetFiles(string path, string extName)
        {
            // Normalizes the pattern: "jpg" and ".jpg" both become "*.jpg", while anything already
            // starting with "*." is used unchanged.
            if (!(Strings.Left(extName, 2) == "*."))
            {
                if (Strings.Left(extName, 1) == ".")
                {
                    extName = "*" + extName;
                }
                else
                {
                    extName = "*." + extName;
                }
            }
            // Directory.GetFiles searches only the given folder, not its subfolders, and throws if
            // the folder does not exist.
            string[] files = System.IO.Directory.GetFiles(path, extName);
            return files;
        }

        /// <summary>
        /// 下载文件
        /// </summary>
        /// <param name="fileurl">要下载的网络文件</param>
        /// <param name="localFilename">保存文件的路径</param>
        public static void DownloadFile(string fileurl, string localFilename)

        {
            // DownloadFile blocks until the whole file is saved and overwrites an existing local
            // file.
            WebClient myWebClient = new WebClient();
            myWebClient.DownloadFile(fileurl, localFilename);
            myWebClient.Dispose();
        }

        /// <summary>
        /// 删除文件名中的\、/、：、*、？、"、>、<、|以及空格
        /// </summary>
        /// <param name="fileName"></param>
        /// <returns></returns>
        public static string GetRightFileName(string fileName)
        {
            string rightFileName = fileName;
            // Each Replace removes every occurrence of one character, so "a b:c?.txt" becomes
            // "abc.txt"; dots are kept.
            rightFileName = rightFileName.Replace("\\", string.Empty);
            rightFileName = rightFileName.Replace("/", string.Empty);
            rightFileName = rightFileName.Replace(":", string.Empty);
            rightFileName = rightFileName.Replace("*", string.Empty);
            rightFileName = rightFileName.Replace("?", string.Empty);
            rightFileName = rightFileName.Replace("\"", string.Empty);
            rightFileName = rightFileName.Replace("<", string.Empty);
            rightFileName = rightFileName.Replace(">", string.Empty);
            rightFileName = rightFileName.Replace("|", string.Empty);
            rightFileName = rightFileName.Replace(" ", string.Empty);
            return rightFileName;
        }

    }
}
