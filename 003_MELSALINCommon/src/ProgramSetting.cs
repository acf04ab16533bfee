/*
 * Keeps hierarchical key/value settings in an in-memory XmlDocument that mirrors one file. The
 * file is written back only when Save is called and the dirty flag is set. Keys are
 * backslash-separated paths under the root element. The AddKey overloads turn values into text and
 * create any missing elements along the path. The ReadKey overloads walk the same path without
 * creating anything and fall back to a caller-supplied default. The constructor must run first: it
 * creates the folder, loads the file if it parses, and makes sure a root element and an XML
 * declaration exist.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.IO;
using System.Xml.Serialization;

namespace MELSALIN.Common
{
    /// <summary>
    /// 将键值数据保存到xml文件或从其读取数据
    /// </summary>
    public class ProgramSetting
    {
        /// <summary>
        /// Every read and write works on this cached document; nothing reaches disk until Save.
        /// </summary>
        private XmlDocument xdCache;

        /// <summary>
        /// Dirty flag. The constructor sets it when it had to add a root or a declaration, and
        /// every AddKey call sets it, even when the value is unchanged. Save never clears it.
        /// </summary>
        private bool saveSetting = false;

        private string savePath = string.Empty;//保存路径

        private string rootName = string.Empty;//根名称

        /// <summary>
        /// 保存数据到xml文件通过文件路径构造设置保存类
        /// </summary>
        /// <param name="filePath">设置保存的绝对物理路径</param>
        public ProgramSetting(string filePath, string rootName)
        {
            //获取文件夹路径
            string dir = Path.GetDirectoryName(filePath);

            //判断文件夹是否存在
            if (!Directory.Exists(dir))
            {
                //不存在创建一个
                Directory.CreateDirectory(dir);
            }

            //给变量赋值
            savePath = filePath;
            // The root name is only used when the loaded document is empty and a new root has to
            // be built.
            this.rootName = rootName;
            //创建xml对象
            xdCache = new XmlDocument();
            // With no resolver, loading does not fetch external DTDs or entities referenced by the
            // file.
            xdCache.XmlResolver = null;
            //判断设置文件是否存在
            if (File.Exists(savePath))
            {
                // Parse errors are swallowed, so an unreadable settings file does not stop
                // construction.
                try
                {
                    //加载文件
                    xdCache.Load(savePath);
                }
                catch { }
            }

            //创建xml文件声明对象
            XmlDeclaration XmlDec = xdCache.CreateXmlDeclaration("1.0", "UTF-8", null);
            //判断xml文件是否存在节点,如果没有
            if (xdCache.InnerXml == "")
            {

                //创建根节点的xml节点
                XmlNode xn = xdCache.CreateElement(rootName);

                //将声明和节点添加到xml文档
                xdCache.AppendChild(XmlDec); xdCache.AppendChild(xn);

                //标记常规设置保存
                saveSetting = true;
            }
            //判断xml文档的第一个节点是否是声明类型
            if (xdCache.ChildNodes[0].NodeType != XmlNodeType.XmlDeclaration)
            {
                //插入文档声明节点到文档的第开始索引处
                xdCache.InsertBefore(XmlDec, xdCache.DocumentElement);

                //标记常规设置保存
                saveSetting = true;
            }

        }

        /// <summary>
        /// 在节点的子节点中查找指定名称的节点
        /// </summary>
        /// <param name="xnList">父节点</param>
        /// <param name="strKey">子节点名称</param>
        /// <returns></returns>
        private XmlNode ContainNodeForString(XmlNode xnList, string strKey)
        {
            //得到匹配节点的子节点列表
            XmlNodeList xnl = xnList.ChildNodes;
            //遍历子节点列表
            foreach (XmlNode xn in xnl)
            {
                //判断子节点索引处的名称是否相同
                if (xn.Name == strKey)
                {
                    //返回该节点
                    return xn;
                }
            }
            // Returns null when no direct child matches. When several siblings share the name, the
            // first one wins.
            return null;
        }

        /// <summary>
        /// 得到节点的第一个文本的类型节点
        /// </summary>
        /// <param name="xn"></param>
        /// <returns></returns>
        private XmlText GetTextNode(XmlNode xn)
        {
            //得到匹配节点的子节点列表
            XmlNodeList xnl = xn.ChildNodes;
            //遍历当前节点的子节点列表
            foreach (XmlNode n in xnl)
            {
                //判断当前的节点的类型是否是文本类型
                if (n.NodeType == XmlNodeType.Text)
                {
                    // Only a direct child of type Text counts, so CDATA sections and text inside
                    // child elements are ignored.
                    return (XmlText)n;
                }
            }
            // Returns null for an element with no direct text, for example one that holds only
            // child elements.
            return null;
        }

        /// <summary>
        /// 打开指定路径的节点
        /// </summary>
        /// <param name="nodePath"></param>
        /// <param name="isCreate"></param>
        /// <returns></returns>
        private XmlNode OpenNodeByPath(string nodePath, bool isCreate)
        {
            //去掉开头的分隔符
            if (nodePath.StartsWith("\\"))
            {
                // Only one leading and one trailing backslash are removed. For example, "Db\Conn\"
                // becomes "Db\Conn" and then splits into ["Db", "Conn"] under the root.
                nodePath = nodePath.Remove(0, 1);
            }
            //去掉结尾的分隔符
            if (nodePath.EndsWith("\\"))
            {
                nodePath = nodePath.Remove(nodePath.Length - 1, 1);
            }

            string[] mNodeName = nodePath.Split('\\');
            if (mNodeName.Length < 1)
            {
                return null;
            }

            //从根节点开始查找
            XmlNode currentNode = xdCache.DocumentElement;
            //mNodeName数组遍历时临时变量
            foreach (string s in mNodeName)
            {
                //判断当前节点是否有子节点
                if (currentNode.HasChildNodes)
                {
                    //当前节点是否包含
                    XmlNode node = ContainNodeForString(currentNode, s);
                    //包含
                    if (node != null)
                    {
                        //得到当前节点
                        currentNode = node;
                    }
                    //不包含
                    else
                    {
                        //判断是否要要创建文档节点
                        if (!isCreate)
                        {
                            // When not creating, a missing segment returns the deepest node found
                            // so far, not null. Reading "A\B\C" when only A\B exists returns B, so
                            // the caller reads B's text.
                            return currentNode;
                        }
                        //判断当前节点是否可写
                        if (!currentNode.IsReadOnly)
                        {
                            //创建当前节点
                            XmlElement nodeString = xdCache.CreateElement(s);
                            //当前节点追加到计算用节点列表的最后一个子类集合中
                            currentNode = currentNode.AppendChild(nodeString);
                        }
                        else
                            return null;
                    }

                }
                //当前节点没有子节点
                else
                {
                    //判断是否要要创建文档节点
                    if (!isCreate)
                    {
                        // Same fallback as above: a childless node ends the walk and is returned
                        // in place of the requested leaf.
                        return currentNode;
                    }

                    //判断当前节点是否可写
                    if (!currentNode.IsReadOnly)
                    {
                        //创建当前节点
                        XmlElement nodeString = xdCache.CreateElement(s);
                        //当前节点追加到计算用节点列表的最后一个子类集合中
                        currentNode = currentNode.AppendChild(nodeString);
                    }
                    else
                        return null;
                }

            }
            // When creating, each missing segment has been appended as a new element, so this is
            // the leaf for the full path.
            return currentNode;
        }

        /// <summary>
        /// 开始用来抽像的
        /// </summary>
        public void Start()
        {
        }

        /// <summary>
        /// 将配置保存为xml
        /// </summary>
        /// <param name="settionName">配置部分</param>
        /// <param name="keyName">保存的键值</param>
        /// <param name="value">该键的值</param>
        /// <returns></returns>
        public XmlNode AddKey(string settionName, string keyName, string value)
        {
            //获取完整节点路径
            string fullName = settionName.EndsWith("\\") ? settionName + keyName : string.Format("{0}\\{1}", settionName, keyName);
            //返回节点集合
            XmlNode node = OpenNodeByPath(fullName, true);
            //xmlt文件进行保存状态
            saveSetting = true;

            //判断节点是否为空
            if (node == null)//如果为空时返回节点空值
                return null;

            //获取节点的文本类型节点
            XmlText textNode = GetTextNode(node);

            // Reuses the element's first text node, so other text nodes and child elements stay as
            // they are. Writing the same value changes nothing in the document.
            if (textNode == null)
            {
                //为空创建一个文本节点
                textNode = xdCache.CreateTextNode(value);
                //追加文本节点
                node.AppendChild(textNode);
            }
            else if (textNode.Value != value)
            {
                //不相同时赋值
                textNode.Value = value;
            }

            // Returns the leaf element, or null above when a read-only node stopped the path from
            // being created.
            return node;
        }

        /// <summary>
        /// 例重构 根据指定int型数据保存设置
        /// </summary>
        /// <param name="settionName"></param>
        /// <param name="keyName"></param>
        /// <param name="value"></param>
        /// <returns></returns>
        public XmlNode AddKey(string settionName, string keyName, int value)
        {
            // Stored as plain text; ReadKeyForInt parses it back with int.Parse.
            return AddKey(settionName, keyName, value.ToString());
        }

        /// <summary>
        /// 例重构 根据指定双精指数保存设置
        /// </summary>
        /// <param name="settionName"></param>
        /// <param name="keyName"></param>
        /// <param name="value"></param>
        /// <returns></returns>
        public XmlNode AddKey(string settionName, string keyName, double value)
        {
            // double.ToString uses the current culture, so 1.5 may be written as "1,5".
            // ReadKeyForDouble parses with the current culture as well, so the value reads back
            // only under a matching culture.
            return AddKey(settionName, keyName, value.ToString());
        }

        /// <summary>
        /// 例重构 根据指定字符型数据保存设置
        /// </summary>
        /// <param name="settionName"></param>
        /// <param name="keyName"></param>
        /// <param name="value"></param>
        /// <returns></returns>
        public XmlNode AddKey(string settionName, string keyName, char value)
        {
            // A single character is stored, and ReadKeyForChar returns its first character.
            return AddKey(settionName, keyName, value.ToString());
        }

        /// <summary>
        /// 例重构 根据指定布尔类型数据保存设置
        /// </summary>
        /// <param name="settionName"></param>
        /// <param name="keyName"></param>
        /// <param name="value"></param>
        /// <returns></returns>
        public XmlNode AddKey(string settionName, string keyName, bool value)
        {
            // bool.ToString gives "True" or "False", which bool.Parse in ReadKeyForBoolean
            // accepts.
            return AddKey(settionName, keyName, value.ToString());
        }

        /// <summary>
        /// 例重构 根据指定时间型数据保存设置
        /// </summary>
        /// <param name="settionName"></param>
        /// <param name="keyName"></param>
        /// <param name="value"></param>
        /// <returns></returns>
        public XmlNode AddKey(string settionName, string keyName, DateTime value)
        {
            // Written in the current culture's date format and read back by DateTime.Parse in that
            // same culture.
            return AddKey(settionName, keyName, value.ToString());
        }

        /// <summary>
        /// 例重构 根据指定类型
        /// </summary>
        /// <typeparam name="T"></typeparam>
        /// <param name="settionName"></param>
        /// <param name="keyName"></param>
        /// <param name="value"></param>
        /// <returns></returns>
        public XmlNode AddKey<T>(string settionName, string keyName, T value)
        {
            string text = null;
            // A null value is stored as empty text. After a reload the element has no text node,
            // so reads of it return the default.
            if (value == null)
            {
                text = "";
                return AddKey(settionName, keyName, text);
            }

            StringWriter strWriter = new StringWriter();
            // The serializer is built from the runtime type rather than T, so a derived instance
            // is written as its own type. Readers must pass that type to ReadKey<T>.
            XmlSerializer serializer = new XmlSerializer(value.GetType());
            serializer.Serialize(strWriter, value);

            // The whole XML text, including its own declaration, becomes the element's text. It is
            // therefore escaped inside the settings file rather than nested as elements.
            text = strWriter.GetStringBuilder().ToString();

            strWriter.Close();
            return AddKey(settionName, keyName, text);


        }

        /// <summary>
        /// 读取节点
        /// </summary>
        /// <param name="settionName">配置部分</param>
        /// <param name="keyName">保存的键值</param>
        /// <param name="defaultValue">读取失败时赋于该项的默认值</param>
        /// <returns>保存的数据</returns>
        public string ReadKey(string settionName, string keyName, string defaultValue)
        {
            //获取节点完全路径
            string fullName = settionName.EndsWith("\\") ? settionName + keyName : string.Format("{0}\\{1}", settionName, keyName);
            //获取节点集合
            XmlNode node = OpenNodeByPath(fullName, false);
            //判空
            if (node == null)//为空返回默认值
                return defaultValue;

            //获取节点的文本类型集合
            XmlText textNode = GetTextNode(node);
            //判空
            if (textNode == null)
                return defaultValue;

            // Returns only the first direct text node, which may be an empty string.
            return textNode.Value;
        }

        /// <summary>
        ///  重载 读取节点为int
        /// </summary>
        /// <param name="settionName">配置部分</param>
        /// <param name="keyName">保存的键值</param>
        /// <param name="defaultValue">读取失败时赋于该项的默认值</param>
        /// <returns>保存的数据</returns>
        public int ReadKeyForInt(string settionName, string keyName, int defaultValue)
        {
            // The default is passed down as text, so a missing key parses back to the default
            // itself. A stored value such as "12a" makes int.Parse throw, and the default is
            // returned instead.
            string strValue = ReadKey(settionName, keyName, defaultValue.ToString());
            try
            {
                return int.Parse(strValue);
            }
            catch
            {

            }
            return defaultValue;
        }

        /// <summary>
        /// 重载 读取节点到double类型
        /// </summary>
        /// <param name="settionName">配置部分</param>
        /// <param name="keyName">保存的键值</param>
        /// <param name="defaultValue">读取失败时赋于该项的默认值</param>
        /// <returns>保存的数据</returns>
        public double ReadKeyForDouble(string settionName, string keyName, double defaultValue)
        {
            string strValue = ReadKey(settionName, keyName, defaultValue.ToString());
            try
            {
                return double.Parse(strValue);
            }
            catch
            {

            }
            return defaultValue;
        }

        /// <summary>
        /// 重载 读取节点到char类型
        /// </summary>
        /// <param name="settionName">配置部分</param>
        /// <param name="keyName">保存的键值</param>
        /// <param name="defaultValue">读取失败时赋于该项的默认值</param>
        /// <returns>保存的数据</returns>
        public char ReadKeyForChar(string settionName, string keyName, char defaultValue)
        {
            string strValue = ReadKey(settionName, keyName, defaultValue.ToString());
            try
            {
                // Only the first character is taken. An empty stored string throws on indexing and
                // falls back to the default.
                return strValue[0];
            }
            catch
            {

            }
            return defaultValue;
        }

        /// <summary>
        /// 重载 读取节点到bool类型
        /// </summary>
        /// <param name="settionName">配置部分</param>
        /// <param name="keyName">保存的键值</param>
        /// <param name="defaultValue">读取失败时赋于该项的默认值</param>
        /// <returns>保存的数据</returns>
        public bool ReadKeyForBoolean(string settionName, string keyName, bool defaultValue)
        {
            string strValue = ReadKey(settionName, keyName, defaultValue.ToString());
            try
            {
                // bool.Parse accepts "true" or "false" in any letter case. Anything else falls
                // back to the default.
                return bool.Parse(strValue);
            }
            catch
            {

            }
            return defaultValue;
        }

        /// <summary>
        /// 重载 读取节点到DateTime类型
        /// </summary>
        /// <param name="settionName">配置部分</param>
        /// <param name="keyName">保存的键值</param>
        /// <param name="defaultValue">读取失败时赋于该项的默认值</param>
        /// <returns>保存的数据</returns>
        public DateTime ReadKeyForDateTime(string settionName, string keyName, DateTime defaultValue)
        {
            string strValue = ReadKey(settionName, keyName, defaultValue.ToString());
            try
            {
                // Parsing uses the current culture, so a date written under another culture may
                // fail and return the default.
                return DateTime.Parse(strValue);
            }
            catch
            {

            }
            return defaultValue;
        }

        /// <summary>
        /// 重载 读取节点到指定类型
        /// </summary>
        /// <typeparam name="T">指定类型</typeparam>
        /// <param name="settionName">配置部分</param>
        /// <param name="keyName">保存的键值</param>
        /// <param name="defaultValue">读取失败时赋于该项的默认值</param>
        /// <returns>保存的数据</returns>
        public T ReadKey<T>(string settionName, string keyName, Type type, T defaultValue)
        {
            // A null default is passed down as null, so a missing key comes back null and returns
            // the default at once. A non-null default becomes its ToString text, which is then fed
            // to the deserializer below.
            string strValue = ReadKey(settionName, keyName, defaultValue == null ? null : defaultValue.ToString());

            if (strValue == null)
            {
                return defaultValue;
            }

            StringReader reader = new StringReader(strValue);

            XmlReader xmlReader = XmlReader.Create(reader);

            // The serializer is built from the type argument, not T; the result is then cast to T.
            XmlSerializer deserializer = new XmlSerializer(type);

            T t = defaultValue;

            try
            {
                // Deserialization errors and a failed cast are both caught, leaving the default in
                // t.
                t = (T)deserializer.Deserialize(xmlReader);
            }
            catch
            {

            }
            return t;
        }

        /// <summary>
        /// 保存
        /// </summary>
        public void Save()
        {
            //判断状态
            if (saveSetting)
                //保存文件
                xdCache.Save(savePath);
        }

    }
}
