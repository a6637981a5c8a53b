/*
 * Reads an XML file node by node and, each time a file element closes, raises FileElement with the
 * text of its path and PathCache elements, but only when both are non-empty. The flag and the two
 * cached strings are reset at every file start tag, so values never carry over from one file
 * element to the next.
 */
using System.Xml;

namespace jalroVik
{
	public class CObvitecXml
	{
		public delegate void FileElementEventHandler(string exePath, string iconPath);
		public event FileElementEventHandler FileElement;

		public virtual void Read(string sFileName)
		{
			using var oReader = new XmlTextReader(sFileName);
			// With no resolver, the reader does not fetch external DTDs or entities that the file
			// refers to.
			oReader.XmlResolver = null;
			string sExePath = "";
			string sPathCache = "";
			string sTempElementName = "";
			bool bInFilePath = false;

			while (oReader.Read())
			{
				switch (oReader.NodeType)
				{
					case XmlNodeType.Element: // The node is an element.
						// The name of the most recently opened element decides which cached string
						// a following Text node fills.
						sTempElementName = oReader.Name;
						switch (oReader.Name)
						{
							case "file":
								bInFilePath = true;
								sExePath = "";
								sPathCache = "";
								break;
						}

						break;
					case XmlNodeType.EndElement:
						if (bInFilePath)
						{
							switch (oReader.Name)
							{
								case "file":
									bInFilePath = false;
									if ((!string.IsNullOrEmpty(sPathCache)) & (!string.IsNullOrEmpty(sExePath)))
									{
										if (FileElement != null)
										{
											FileElement(sExePath, sPathCache);
										}
									}

									break;
							}
						}

						break;
					case XmlNodeType.Text:
						if (bInFilePath)
						{
							switch (sTempElementName)
							{
								case "path":
									sExePath = oReader.Value;
									break;
                                case "PathCache":
									sPathCache = oReader.Value;
									break;
							}
						}

						break;
				}
			}
		}
    }
}
