/*
 * Loads an update manifest XML once at construction, then reads the first matching element again
 * on each property read. UpdateRequired compares the manifest's integer Version with the version
 * supplied by the caller.
 */
using System;
using System.Collections.Generic;
using System.Xml;

namespace SoftwareUpdating 
{
	public class UpdateChecker 
	{
		XmlDocument xmlDocument;
		int currentVersionNumber;

		//constructor
		public UpdateChecker(string xmlUrl, int currentVersionNumber)
		{
			xmlDocument = new XmlDocument();
			// A null resolver stops Load from fetching external DTDs or entities that the manifest
			// references.
			xmlDocument.XmlResolver = null;
			xmlDocument.Load(xmlUrl);
			this.currentVersionNumber = currentVersionNumber;
		}

		/// <summary>
		/// A manifest Version of 5 against a current 4 gives true; equal versions give false.
		/// </summary>
		public bool UpdateRequired 
		{ get { return this.UpdateVersionNumber > this.currentVersionNumber; } }

		public int UpdateVersionNumber
		{ get { return Convert.ToInt32(GetFirstElementValue("Version")); } }

		public string UpdateVersionName 
		{ get { return GetFirstElementValue("VersionName"); } }

		public List<string> Changes
		{
			get
			{
				List<string> changes = new List<string>();
				
				// The list indexer returns null when no Changes element exists, so the result is
				// then an empty list.
				XmlElement updateNode = (XmlElement)xmlDocument.GetElementsByTagName("Changes")[0];
				
				if (updateNode != null)
				{
					XmlNodeList changesNodeList = updateNode.GetElementsByTagName("Change");
					foreach (XmlElement changeNode in changesNodeList)
					{
						changes.Add(changeNode.InnerText);
					}
				}

				return changes;
			}
		}

		public string DownloadLink
		{ get { return GetFirstElementValue("Download"); } }


		//Private Functions
		private string GetFirstElementValue(string tagName) 
		{
			// A missing tag makes the indexer return null, so reading InnerText throws.
			return xmlDocument.GetElementsByTagName(tagName)[0].InnerText;
		}

	}
}
