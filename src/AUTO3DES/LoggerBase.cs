/*
 * Writes timestamped, bracketed log lines to a daily file under a fixed directory. Once a file
 * passes 10,240,000 bytes, writing moves on to numbered files, and Error-level lines also go, with
 * their recent context, to a separate daily error file. Callers get the single BaseLogger through
 * GetInstance and call a WriteLog overload. Each overload passes to writeLogBase, which names the
 * calling method from the stack, formats the line, picks the file through GetLogFileName or
 * GetErrorLogFileName and GetNextLogFile, and appends it with WriteFile. IdMsgQueue keeps a
 * nesting depth and a buffer of recent lines for each id. The public WriteLog and ClearMsgBuffer
 * methods are Synchronized, so the shared queue and cached file names are changed under one lock
 * on the instance.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Threading;
using System.Diagnostics;
using System.Reflection;
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;

namespace AUTO3DES
{
    /// <summary>
    /// Has no members of its own; writeLogBase skips stack frames of any class whose direct base
    /// type is this one when it names the calling method, so wrappers deriving from it are not
    /// reported as the caller.
    /// </summary>
    public class LoggerBase
    {
        public LoggerBase()
        {
        }
    }
    #region Class : BaseLogger
    /// <summary>
    /// 紀錄Function的Enter & Exit狀態 ( 異常時可一併紀錄 )
    /// </summary>
    internal class BaseLogger
    {

        #region Construct
        /// <summary>
        /// Created once when the type is initialised, so InitalConfig runs a single time and every
        /// caller of GetInstance shares this object's settings, cached file names and id buffers.
        /// </summary>
        private static BaseLogger _logger = new BaseLogger();
        /// <summary>
        /// LogWrite constructed
        /// </summary>
        private BaseLogger()
        {
            InitalConfig();
        }
        #endregion

        #region Property

        /// <summary>
        /// When false, writeLogBase returns false at once, so nothing is written or buffered.
        /// </summary>
        private bool _IsEnabled;
        public bool IsEnabled
        {
            get { return _IsEnabled; }
            set { _IsEnabled = value; }
        }

        /// <summary>
        /// Read on every call to GetLogFileName and GetErrorLogFileName, which create the directory
        /// if it is missing, so a new value applies from the next write.
        /// </summary>
        private string _LogPath;
        public string LogPath
        {
            get { return _LogPath; }
            set { _LogPath = value; }
        }

        /// <summary>
        /// Holds only the result of the most recent CompareFileSize call.
        /// </summary>
        private bool _IsOverSize;

        /// <summary>
        /// Cached full paths of the current normal and error files; each write runs them through
        /// GetNextLogFile, which may advance them to a numbered file.
        /// </summary>
        private string _LogFileName;
        private string _ErrorLogFileName;

        /// <summary>
        /// Log Buffer For Each Entry.
        /// </summary>
        private IdMsgQueue _idMsgQueue;

        #endregion

        #region Method
        public static BaseLogger GetInstance()
        {
            return _logger;
        }

        #region WriteLog
        /// <summary>
        /// Write Log File with logLevel parameter
        /// </summary>
        /// <param name="title">Appove Postion (Method title means input / exit, xml mean declration when in this method)</param>
        /// <param name="obj"></param>
        /// <param name="logLevel">Normal / Error </param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public bool WriteLog(string title, object obj, string id, LogLevel logLevel = LogLevel.Info)
        {
            // Null and DBNull both log just the title with a trailing " : " instead of being
            // serialised.
            if (obj == null || obj is DBNull)
            {
                return writeLogBase(title + " : ", id, logLevel);
            }
            // ObjToJson never throws; a serialisation failure puts the exception text into the
            // line in place of the JSON.
            return writeLogBase(title + " : " + ObjToJson(obj), id, logLevel);
        }

        /// <summary>
        /// Write Log File with logLevel parameter
        /// </summary>
        /// <param name="message"></param>
        /// <param name="logLevel">Normal / Error </param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public bool WriteLog(string message, string id, LogLevel logLevel = LogLevel.Info)
        {
            return writeLogBase(message, id, logLevel);
        }


        /// <summary>
        /// Write enter or exit.
        /// </summary>
        /// <param name="status">Enter / Exit</param>
        /// <param name="id"></param>
        /// <param name="isBuffer"></param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public bool WriteLog(EntryStatus status, string id, bool isBuffer = false)
        {
            // Push runs before the line is written, so an ENTER line is buffered under its id. Pop
            // runs first too, so when an EXIT brings the depth to zero the id is gone and that
            // EXIT line is not buffered.
            if (isBuffer)
            {
                if (status == EntryStatus.ENTER)
                {
                    _idMsgQueue.Push(id);
                }
                else
                {
                    _idMsgQueue.Pop(id);
                }
            }

            // The message is the enum member's name, so an ENTER write logs "ENTER" with the
            // caller's id.
            return writeLogBase(status.ToString(), id, LogLevel.Info);
        }

        /// <summary>
        /// Clear Id buffer.
        /// </summary>
        /// <param name="id"></param>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public void ClearMsgBuffer(string id)
        {
            // Drops the id and its buffer whatever its nesting depth, unlike an EXIT write, which
            // only removes it at depth zero.
            _idMsgQueue.Remove(id);
        }

        #endregion

        #endregion

        #region Private Method
        /// <summary>
        /// Initial Log Config
        /// </summary>
        private void InitalConfig()
        {
            // Logging starts enabled; a caller must set IsEnabled to false to silence it.
            _IsEnabled = true;
            _LogPath = @"C:\cymerex\ATUO3DES\";
            // With 100 here, eviction runs once a count reaches 100, so at most 99 ids, and 99
            // lines per id, are kept.
            _idMsgQueue = new IdMsgQueue(100);
        }

        #region WriteLog Sub : informations lack

        /// <summary>
        /// Check For Log File.
        /// </summary>
        /// <param name="FileName"></param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        private bool CompareFileSize(string FileName)
        {
            FileInfo MyFileInfo = new FileInfo(FileName); //宣告一個FileInfo物件，並傳入檔案名稱, 宣告基本方式為：FileInfo 物件名稱= new FileInfo(檔名。也可使用完整路徑）;
            // Only a file strictly larger than 10,240,000 bytes counts as full; one of exactly
            // that size is still appended to.
            if (MyFileInfo.Length > 10240000) // 建檔時 將bytes設定10 mb
            {
                _IsOverSize = true;
            }
            else
            {
                _IsOverSize = false;
            }
            return _IsOverSize;
        }

        private string GetCurrentThreadId()
        {
            // The managed thread id, which goes into every line so interleaved callers can be told
            // apart.
            return Thread.CurrentThread.ManagedThreadId.ToString();
        }

        /// <summary>
        /// Get log head.
        /// </summary>
        /// <param name="Value"></param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        private string GetESC(string Value)
        {
            // Empty or null parts give an empty string and so leave no "[]" in the line.
            if (string.IsNullOrEmpty(Value))
                return string.Empty;
            Value = "[" + Value + "]";
            return Value;
        }

        /// <summary>
        /// Get log serial No.
        /// </summary>
        /// <param name="LogFileName"></param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        private int GetFileSerialNo(string LogFileName)
        {
            int index = LogFileName.LastIndexOf("_");
            if (index <= 0)
                return 0;
            return Convert.ToInt32(LogFileName.Substring(index + 1).Replace(".log", ""));
        }

        /// <summary>
        /// Get log file Name.
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        private string GetLogFileName()
        {
            // CreateDirectory also creates any missing parent folders.
            if (!Directory.Exists(_LogPath))
            {
                Directory.CreateDirectory(_LogPath);
            }

            // 當Now為昨天天(a.Substring(0, 8):CreateTime.ToString("yyyyMMdd"))，重新建立_LogFileName log檔名為今天(ToString("yyyyMMdd")。
            if (string.IsNullOrEmpty(_LogFileName) || _LogFileName.Substring(0, 8) != System.DateTime.Now.ToString("yyyyMMdd"))
            {
                // The name is rebuilt from _LogPath and today's yyyyMMdd whenever the cached name
                // is empty or its first eight characters differ from that date string.
                _LogFileName = string.Format("{0}\\{1}.log", _LogPath, System.DateTime.Now.ToString("yyyyMMdd"));
            }
            // Even a freshly built name goes through GetNextLogFile, so a full file of today is
            // skipped in favour of the first numbered file that is missing or not yet full.
            _LogFileName = GetNextLogFile(_LogFileName);
            return _LogFileName;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        private string GetErrorLogFileName()
        {
            if (!Directory.Exists(_LogPath))
            {
                Directory.CreateDirectory(_LogPath);
            }

            // 當Now為昨天天(a.Substring(0, 8):CreateTime.ToString("yyyyMMdd"))，重新建立_LogFileName log檔名為今天(ToString("yyyyMMdd")。
            if (string.IsNullOrEmpty(_ErrorLogFileName) || _ErrorLogFileName.Substring(0, 8) != System.DateTime.Now.ToString("yyyyMMdd"))
            {
                // Error lines go to a file with "_ERROR" before the extension, next to the normal
                // daily file.
                _ErrorLogFileName = string.Format("{0}\\{1}_ERROR.log", _LogPath, System.DateTime.Now.ToString("yyyyMMdd"));
            }
            // Rollover gives names like yyyyMMdd_ERROR_1.log, because GetFileIndex cannot parse
            // "ERROR" and treats the base name as number zero.
            _ErrorLogFileName = GetNextLogFile(_ErrorLogFileName);
            return _ErrorLogFileName;
        }

        [MethodImpl(MethodImplOptions.Synchronized)]
        private string GetMessage(string Msg)
        {
            // Adds a timestamp in front of the bracketed fields, for example "[yyyyMMdd
            // HH:mm:ss:ffff][Info][...]", with ffff giving ten-thousandths of a second.
            Msg = "[" + System.DateTime.Now.ToString("yyyyMMdd HH:mm:ss:ffff") + "]" + Msg;
            return Msg;
        }

        /// <summary>
        /// 取得LOG檔名
        /// </summary>
        /// <param name="LogFileName">FullPath && FileName</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        private string GetNextLogFile(string LogFileName)
        {
            // Ends on the first name that is either absent, and then created by the append, or no
            // larger than the size limit.
            while (true)
            {
                if (!File.Exists(LogFileName))//檔案不存在建立新檔
                    return LogFileName;

                if (!CompareFileSize(LogFileName))  //檢查檔案大小
                    return LogFileName;

                // 取序列號 
                int Serial = GetFileIndex(LogFileName) + 1;
                // Trace: yyyyMMdd.log is full, has no "_", so Serial is 1 and ".log" is cut to
                // give yyyyMMdd_1.log; if that is full too, Serial is 2 and the text from the last
                // "_" is replaced, giving yyyyMMdd_2.log.
                if (Serial > 1)
                {
                    //若存檔順序大於1，則擷取檔尾順序數字+1的數值存檔。
                    LogFileName = string.Format("{0}_{1}.log", LogFileName.Remove(LogFileName.LastIndexOf("_")), Serial);
                }
                else
                {
                    //以當天日期為檔名檔名
                    LogFileName = string.Format("{0}_{1}.log", LogFileName.Remove(LogFileName.LastIndexOf(".log")), Serial);
                }
            }
        }

        /// <summary>
        /// 取得檔次
        /// </summary>
        /// <param name="value"></param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        private int GetFileIndex(string value)
        {
            // Only the file name is searched, so an underscore in a folder name cannot be read as
            // a serial number.
            string fn = Path.GetFileName(value);

            if (fn.LastIndexOf("_") < 0)
            {
                //表「_」在檔名中無出現
                return 0;
            }

            int i = 0;
            // Parses the text between the last "_" and ".log"; "yyyyMMdd_3.log" gives 3, while
            // "yyyyMMdd_ERROR.log" fails to parse and gives 0.
            if (Int32.TryParse(fn.Remove(fn.LastIndexOf(".log")).Substring(fn.LastIndexOf("_") + 1), out i))
            {
                return i;
            }

            return 0;
        }

        /// <summary>
        /// Object to Json
        /// </summary>
        /// <param name="obj"></param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        private string ObjToJson(object obj)
        {
            try
            {
                if (obj == null)
                    return string.Empty;

                // Enums are written as strings, for this call only.
                return JsonConvert.SerializeObject(obj, new StringEnumConverter());
            }
            catch (Exception ex)
            {
                // The exception text is returned as the serialised value, so a failing object
                // still produces a log line.
                return ex.ToString();
            }
        }
        /// <summary>
        /// 建立可讀寫之StreamWriter
        /// </summary>
        /// <param name="file"></param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        private StreamWriter ReturnStreamWriter(string file)
        {
            // Retries opening up to 100 times and yields the thread between attempts; a file that
            // stays locked then gives its error to WriteFile, which returns false.
            for (int tries = 1; ; tries++)
            {
                try
                {
                    // Append mode creates the file if absent and writes at its end;
                    // FileShare.Write lets other handles open it for writing at the same time.
                    return (new StreamWriter(new FileStream(file, FileMode.Append, FileAccess.Write, FileShare.Write)));
                }
                catch when (tries < 100)
                {
                    // Sleep(0) gives up the rest of the time slice to another ready thread rather
                    // than waiting a fixed time.
                    Thread.Sleep(0);
                    continue;
                }
            }
        }

        /// <summary>
        /// 將資訊LOG寫到檔案裡
        /// </summary>
        /// <param name="Msg"></param>
        /// <param name="file"></param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        private bool WriteFile(string Msg, string file)
        {
            StreamWriter writer = null;
            try
            {
                // Each line opens and closes the file itself, so no handle stays open between
                // writes.
                writer = ReturnStreamWriter(file);
                writer.WriteLine(Msg);
                return true;
            }
            catch
            {
                // Any failure, including a file still locked after the retries, becomes a false
                // result rather than an exception in the caller.
                return false;
            }
            finally
            {
                if (writer != null)
                {
                    // Closing flushes the buffered text to disk and frees the handle, and happens
                    // on both success and failure.
                    writer.Close();
                }
            }
        }

        /// <summary>
        /// 批次將資訊LOG寫到檔案里
        /// </summary>
        /// <param name="msgList"></param>
        /// <param name="file"></param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        private bool WriteFile(List<string> msgList, string file)
        {
            StreamWriter writer = null;
            try
            {
                // All lines are written through one open handle, in list order; an empty list
                // still opens the file, creating it if absent, and returns true.
                writer = ReturnStreamWriter(file);
                foreach (string msg in msgList)
                {
                    writer.WriteLine(msg);
                }
                return true;
            }
            catch
            {
                return false;
            }
            finally
            {
                if (writer != null)
                {
                    writer.Close();
                }
            }
        }

        /// <summary>
        /// base method of write log
        /// </summary>
        /// <param name="message"></param>
        /// <param name="id"></param>
        /// <param name="logLevel"></param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        private bool writeLogBase(string message, string id, LogLevel logLevel = LogLevel.Info)
        {
            if (!IsEnabled)
                return false;

            // Blank message or id become a single space, so their brackets still appear, as "[ ]".
            if (string.IsNullOrWhiteSpace(message))
                message = " ";
            if (string.IsNullOrWhiteSpace(id))
                id = " ";

            // Frame 0 is this method and frame 1 the public WriteLog, so the walk starts at frame
            // 3, two frames above WriteLog's direct caller.
            StackTrace stackTrace = new StackTrace();
            int frameIndex = 3;
            MethodBase method = stackTrace.GetFrame(frameIndex).GetMethod();
            // Frames of methods declared in classes derived directly from LoggerBase are skipped,
            // so the first other method is taken as the function name.
            while (method.DeclaringType != null && method.DeclaringType.BaseType == typeof(LoggerBase))
            {
                frameIndex += 1;
                method = stackTrace.GetFrame(frameIndex).GetMethod();
            }
            string funcName = string.Format("{0}.{1}", method.DeclaringType.FullName, method.Name);

            // Example: Info level, id "A7", thread 12, method Ns.Svc.Run and message "start" give
            // "[Info][A7][12][Ns.Svc.Run][start]".
            string Msg = GetESC(logLevel.ToString()) + GetESC(id) + GetESC(GetCurrentThreadId()) + GetESC(funcName) + GetESC(message);
            Msg = GetMessage(Msg);

            /*========== Write Start ==========*/
            // 開始將訊息寫入檔案里
            bool IsSuccess = true;

            // Debug lines never reach the normal file, but they are still buffered below and so
            // show up in the error file once an error follows for the same id.
            if (logLevel != LogLevel.Debug)
            {
                IsSuccess = WriteFile(Msg, GetLogFileName());
            }

            // Compares the enum's numeric values, so every level ordered at or above
            // LogLevel.Error takes this branch.
            if (logLevel >= LogLevel.Error)
            {
                // The id's buffered lines go first and are then cleared, so each is copied to the
                // error file only once and precedes the error line that follows.
                WriteFile(_idMsgQueue.GetMsg(id), GetErrorLogFileName());
                _idMsgQueue.ClearMsg(id);
                WriteFile(Msg, GetErrorLogFileName());
            }
            else
            {
                // Only ids opened by a buffered ENTER are kept; lines for any other id are dropped
                // by AddMsg.
                _idMsgQueue.AddMsg(id, Msg);
            }

            // Reflects only the normal-file write; error-file results are ignored, and a Debug
            // line always returns true.
            return IsSuccess;
        }


        #endregion

        #endregion

        /// <summary>
        /// Log Buffer For Each Entry.
        /// </summary>
        private class IdMsgQueue
        {
            /// <summary> Entry Entry stack.</summary>
            private struct MsgContainer
            {
                /// <summary>
                /// Holds one entry per unmatched buffered ENTER; its count is the nesting depth,
                /// and the values pushed are never read.
                /// </summary>
                public Stack AccessStack;
                /// <summary>
                /// Boxed in the Hashtable as a struct, but both fields are references, so changes
                /// made through a cast copy reach the shared stack and list.
                /// </summary>
                public List<string> MsgBufferList;
            }

            /// <summary>
            /// Ids in the order first pushed; index 0 is the oldest and is evicted first.
            /// </summary>
            private List<string> _idList;
            /// <summary>
            /// Maps each id to its MsgContainer; it always holds the same ids as _idList.
            /// </summary>
            private Hashtable _msgContainer;

            private int _size = 100;

            public IdMsgQueue(int size)
            {
                _size = size;
                this._idList = new List<string>();
                this._msgContainer = new Hashtable();
            }

            /// <summary>
            /// A new id gets a depth of one, while a repeated ENTER for a known id only pushes
            /// another marker; blank ids are ignored.
            /// </summary>
            public void Push(string id)
            {
                if (!string.IsNullOrWhiteSpace(id))
                {
                    if (!_idList.Contains(id))
                    {
                        _idList.Add(id);
                        MsgContainer msgContainer;
                        msgContainer.MsgBufferList = new List<string>();
                        msgContainer.AccessStack = new Stack();
                        msgContainer.AccessStack.Push(1);
                        _msgContainer.Add(id, msgContainer);
                        // The check runs after adding, so with size 100 the 100th id evicts the
                        // oldest and 99 stay, along with their buffers and depths.
                        if (_idList.Count >= _size)
                        {
                            string removeId = _idList[0];
                            MsgContainer removeMsgContainer = (MsgContainer)_msgContainer[removeId];
                            removeMsgContainer.MsgBufferList.Clear();
                            removeMsgContainer.AccessStack.Clear();
                            _msgContainer.Remove(removeId);
                            _idList.RemoveAt(0);
                        }
                    }
                    else
                    {
                        ((MsgContainer)_msgContainer[id]).AccessStack.Push(1);
                    }
                }
            }

            /// <summary>
            /// Lowers the depth by one; ids that are blank or not tracked are ignored.
            /// </summary>
            public void Pop(string id)
            {
                if (!string.IsNullOrWhiteSpace(id) && _idList.Contains(id))
                {
                    MsgContainer msgContainer = ((MsgContainer)_msgContainer[id]);
                    if (msgContainer.AccessStack.Count > 0)
                    {
                        msgContainer.AccessStack.Pop();
                    }
                    // At depth zero the id and its buffer are dropped: two ENTERs then one EXIT
                    // keep it, and the second EXIT removes it.
                    if (msgContainer.AccessStack.Count == 0)
                    {
                        msgContainer.MsgBufferList.Clear();
                        _msgContainer.Remove(id);
                        _idList.Remove(id);
                    }
                }
            }

            public void Remove(string id)
            {
                if (!string.IsNullOrWhiteSpace(id) && _idList.Contains(id))
                {
                    MsgContainer msgContainer = ((MsgContainer)_msgContainer[id]);
                    msgContainer.AccessStack.Clear();
                    msgContainer.MsgBufferList.Clear();
                    _msgContainer.Remove(id);
                    _idList.Remove(id);
                }
            }

            /// <summary>
            /// Same rule as id eviction: adding the 100th line drops the oldest, leaving 99.
            /// </summary>
            public void AddMsg(string id, string msg)
            {
                if (!string.IsNullOrWhiteSpace(id) && _idList.Contains(id))
                {
                    List<string> msgBufferList = ((MsgContainer)_msgContainer[id]).MsgBufferList;
                    msgBufferList.Add(msg);
                    if (msgBufferList.Count >= _size)
                    {
                        msgBufferList.RemoveAt(0);
                    }
                }
            }
            public List<string> GetMsg(string id)
            {
                if (!string.IsNullOrWhiteSpace(id) && _idList.Contains(id))
                {
                    // Returns the live list, not a copy, so the caller must use it before ClearMsg
                    // empties it.
                    return ((MsgContainer)_msgContainer[id]).MsgBufferList;
                }
                else
                {
                    // A fresh empty list for untracked ids, so WriteFile gets no lines to write.
                    return new List<string>();
                }
            }
            /// <summary>
            /// Empties the buffer but keeps the id and its depth, so later lines keep being
            /// buffered.
            /// </summary>
            public void ClearMsg(string id)
            {
                if (!string.IsNullOrWhiteSpace(id) && _idList.Contains(id))
                {
                    ((MsgContainer)_msgContainer[id]).MsgBufferList.Clear();
                }
            }

            public bool Contains(string id)
            {
                return _idList.Contains(id);
            }
        }
        #endregion
    }
}
