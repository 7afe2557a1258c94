/*
 * A Windows Forms tree view that builds a set of context menus for shop, category, product, info,
 * header and footer nodes, and on right-click selects the node under the pointer and shows the
 * menu matching that node's image index. The menu items are internal static, so other code in the
 * assembly can attach Click handlers. Because each constructor call reassigns them, they always
 * refer to the items of the most recently constructed view. Mouse positions are cached so callers
 * can later ask which node was under the pointer. Nodes are found by comparing their Tag with a
 * file name, either bare or with ".xml" or ".info" appended.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using PelradexLibrary;

namespace PelradexLibrary
{
	/// <summary>
	/// Summary description for TreeView.
	/// </summary>
	public class CustomTreeView : System.Windows.Forms.TreeView
	{
		private int oldNodeIndex=-1;
		/// <summary>
		/// One menu per node kind; CategoryList_MouseUp picks among them by the clicked node's
		/// ImageIndex.
		/// </summary>
		private ContextMenu mainMenu;
		private ContextMenu infoMenu;
		private ContextMenu header;
		private ContextMenu footer;
		private ContextMenu productMenu;
		private ContextMenu categoryMenu;
		private ContextMenu infoMenuItems;
		private ContextMenu shopMenu;
		 
		/// <summary>
		/// These items are assigned in the constructor, so their handlers must be attached after a
		/// view has been created.
		/// </summary>
		internal static MenuItem createShop;
		internal static MenuItem deleteShop;
		internal static MenuItem setShopName;
		internal static MenuItem shopSettings;
		internal static MenuItem mainMenuExpand;

		internal static MenuItem infoMenuItem;
		internal static MenuItem renameInfo;
		internal static MenuItem infoMenuItemExpand;

		internal static MenuItem editInfoItem;
		internal static MenuItem deleteInfoItem;

		internal static MenuItem editHeader;
		internal static MenuItem editFooter;

		internal static MenuItem shopMenuNewCategory;
		internal static MenuItem shopMenuExpand;

		internal static MenuItem catMenuNewCategory;
		internal static MenuItem catMenuEditCategory;
		internal static MenuItem catMenuDeleteCategory;
		internal static MenuItem catMenuNewProduct;
		internal static MenuItem catMenuExpand;
		internal static MenuItem renameCategory;

		internal static MenuItem prodMenuEditProduct;
		internal static MenuItem prodMenuDeleteProduct;
		internal static MenuItem prodMenuRename;
		internal static MenuItem renameProduct;

		/// <summary>
		/// Shared results of searchNode; each public lookup clears them before searching.
		/// </summary>
		private string myParentsName;
		private TreeNode foundNode;
		/// <summary>
		/// Point of the last mouse-up, returned by currentNodePoint.
		/// </summary>
		private int nodeX;
		private int nodeY;
		/// <summary>
		/// Updated on every mouse move and mouse-up, and read by getCurrentNode.
		/// </summary>
		private int tooltipX;
		private int tooltipY;
		

		public CustomTreeView()
		{
			mainMenu = new ContextMenu();
			infoMenu = new ContextMenu();
			header = new ContextMenu();
			footer = new ContextMenu();
			infoMenuItems = new ContextMenu();
			shopMenu = new ContextMenu();
			productMenu = new ContextMenu();
			categoryMenu = new ContextMenu();

			createShop = new MenuItem("Create Shop");
			setShopName = new MenuItem("Set Shop Name");
			shopSettings = new MenuItem("Application Settings");
			deleteShop = new MenuItem("Delete Shop");
			mainMenuExpand = new MenuItem("Expand/Collapse");

			mainMenu.MenuItems.Add(createShop);
			// A MenuItem captioned "-" is drawn by Windows Forms as a separator.
			mainMenu.MenuItems.Add(new MenuItem("-"));
			mainMenu.MenuItems.Add(setShopName);
			mainMenu.MenuItems.Add(deleteShop);
			mainMenu.MenuItems.Add(new MenuItem("-"));
			mainMenu.MenuItems.Add(shopSettings);
			mainMenu.MenuItems.Add(new MenuItem("-"));
			mainMenu.MenuItems.Add(mainMenuExpand);

			renameCategory = new MenuItem("Rename");
			renameProduct = new MenuItem("Rename");
			renameInfo = new MenuItem("Rename");

			infoMenuItem = new MenuItem("Create Info Page");
			infoMenuItemExpand = new MenuItem("Expand/Collapse");
			infoMenu.MenuItems.Add(infoMenuItem);
			infoMenu.MenuItems.Add(new MenuItem("-"));
			infoMenu.MenuItems.Add(infoMenuItemExpand);

			editHeader = new MenuItem("Edit Header");
			editFooter = new MenuItem("Edit Footer");
			header.MenuItems.Add(editHeader);
			footer.MenuItems.Add(editFooter);

			deleteInfoItem = new MenuItem("Delete Info Page");
			editInfoItem = new MenuItem("Edit Info Page");
			infoMenuItems.MenuItems.Add(deleteInfoItem);
			infoMenuItems.MenuItems.Add(editInfoItem);
			infoMenuItems.MenuItems.Add(new MenuItem("-"));
			infoMenuItems.MenuItems.Add(renameInfo);

			shopMenuNewCategory = new MenuItem("Create Category");
			shopMenuExpand = new MenuItem("Expand/Collapse");
			shopMenu.MenuItems.Add(shopMenuNewCategory);
			shopMenu.MenuItems.Add(new MenuItem("-"));
			shopMenu.MenuItems.Add(shopMenuExpand);
			
			catMenuNewCategory = new MenuItem("Create Category");
			catMenuEditCategory = new MenuItem("Edit Category");
			catMenuDeleteCategory  = new MenuItem("Delete Category");
			catMenuNewProduct  = new MenuItem("Create Product");
			catMenuExpand = new MenuItem("Expand/Collapse");

			categoryMenu.MenuItems.Add(catMenuNewProduct);	// Per Cat
			categoryMenu.MenuItems.Add(new MenuItem("-"));
			categoryMenu.MenuItems.Add(catMenuNewCategory);
			categoryMenu.MenuItems.Add(catMenuEditCategory);
			categoryMenu.MenuItems.Add(catMenuDeleteCategory);
			categoryMenu.MenuItems.Add(new MenuItem("-"));
			categoryMenu.MenuItems.Add(catMenuExpand);
			categoryMenu.MenuItems.Add(new MenuItem("-"));
			categoryMenu.MenuItems.Add(renameCategory);

			prodMenuRename = new MenuItem("Rename Product");
			prodMenuEditProduct  = new MenuItem("Edit Product");
			prodMenuDeleteProduct  = new MenuItem("Delete Product");
			productMenu.MenuItems.Add(prodMenuEditProduct);	
			productMenu.MenuItems.Add(prodMenuDeleteProduct);
			productMenu.MenuItems.Add(new MenuItem("-"));
			productMenu.MenuItems.Add(prodMenuRename);

			// Keeps tooltipX/tooltipY current so getCurrentNode can resolve the node under the
			// pointer.
			MouseMove += new MouseEventHandler(this.CategoryList_MouseMove);
		}

		/// <summary>
		/// The image indices in this list also act as node-type codes in CategoryList_MouseUp, so
		/// their order matters.
		/// </summary>
		public void SetImageList(ImageList _inList)
		{
			this.ImageList = _inList;
		}

		private void bh_Closing(object sender, CancelEventArgs args) 
		{
			args.Cancel=true;
		}

		public void triggerBalloon(string _caption, string _content)
		{
		}

		public void CategoryList_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			tooltipX = e.X;
			tooltipY = e.Y;
		}
	
		/// <summary>
		/// Maps image index to menu: 0/1 shop, 2/3 category, 4/5 product, 7/8 info page, 9/10 info
		/// section, 11 main, 12 header, 13 footer. Any other index shows nothing. For example, a
		/// node with ImageIndex 3 opens categoryMenu at the click point.
		/// </summary>
		private void CategoryList_MouseUp(Object o, MouseEventArgs args)
		{
			tooltipX = args.X;
			tooltipY = args.Y;
			nodeX = args.X;
			nodeY = args.Y;

			if (args.Button == MouseButtons.Right)
			{
				// Selecting the node before showing the menu lets menu handlers read SelectedNode
				// to learn which node was clicked.
				this.SelectedNode = this.GetNodeAt(args.X, args.Y);
				if (this.SelectedNode != null)
				{
					int iMenuChoice = this.SelectedNode.ImageIndex;
					if (iMenuChoice == 4 || iMenuChoice == 5)
					{	// Product node
						productMenu.Show(this, new Point(args.X, args.Y));
					}
					else if (iMenuChoice == 2 || iMenuChoice == 3)
					{	// category node
						categoryMenu.Show(this, new Point(args.X, args.Y));
					}
					else if (iMenuChoice == 0 || iMenuChoice == 1)
					{	// shop menu
						shopMenu.Show(this, new Point(args.X, args.Y));
					}
					else if (iMenuChoice == 7 || iMenuChoice == 8)
					{	// info menu
						infoMenuItems.Show(this, new Point(args.X, args.Y));
					}
					else if (iMenuChoice == 9 || iMenuChoice == 10)
					{	// info menu
						infoMenu.Show(this, new Point(args.X, args.Y));
					}

					// These are separate ifs, but since the values differ from those above, at
					// most one menu is shown per click.
					if (iMenuChoice == 11)
					{	// shop
						mainMenu.Show(this, new Point(args.X, args.Y));
					}

					if (iMenuChoice == 12)
					{	// header
						header.Show(this, new Point(args.X, args.Y));
					}

					if (iMenuChoice == 13)
					{	// footer
						footer.Show(this, new Point(args.X, args.Y));
					}
				}
			}
		}

		internal Point currentNodePoint()
		{
			return new Point(nodeX, nodeY);
		}

		/// <summary>
		/// If a top-level node's Tag matches, its own Text is returned. Otherwise the Text of a
		/// matching descendant's parent is returned, or "" when nothing matches. For example,
		/// "shop1" matches a root whose Tag is "shop1.xml".
		/// </summary>
		internal string getParentsName(string _fileName)
		{
			myParentsName = "";
			foreach(TreeNode thisShop in this.Nodes)
			{
				if ((string)thisShop.Tag == _fileName+".xml" ||
				(string)thisShop.Tag == _fileName+".info" || 
					(string)thisShop.Tag == _fileName)
				{
					return thisShop.Text;
				}
				else
				{
					// Once a descendant match has set myParentsName, the remaining top-level
					// subtrees are not searched.
					if (myParentsName == "")
					{
						searchNode(thisShop.Nodes, _fileName);
					}
				}
			}
			return myParentsName;
		}

		/// <summary>
		/// This uses the last move position, which may differ from the node selected at the last
		/// click.
		/// </summary>
		internal TreeNode getCurrentNode()
		{
			return this.GetNodeAt(tooltipX, tooltipY);
		}

		/// <summary>
		/// Depth-first search. A match returns only from the current level, so enclosing loops keep
		/// scanning, and a later match can overwrite foundNode and myParentsName.
		/// </summary>
		private void searchNode(TreeNodeCollection _inNode, string _fileName)
		{
			foreach(TreeNode thisNode in _inNode)
			{
				if ((string)thisNode.Tag == _fileName || 
					(string)thisNode.Tag == _fileName+".xml" || 
					(string)thisNode.Tag == _fileName+".info")
				{
					foundNode = thisNode;
					// Parent is set here because searchNode is only entered with the child
					// collections of top-level nodes.
					myParentsName = thisNode.Parent.Text;
					return;
				}
				else
				{
					searchNode(thisNode.Nodes, _fileName);
				}
			}
		}

		/// <summary>
		/// Finds the parent the same way as getParentsName. It then removes the first direct child
		/// whose Tag equals the child name or the name plus ".xml"; ".info" is not accepted for the
		/// child.
		/// </summary>
		internal void deleteNode(string _parentFileName, string _childFileName)
		{
			myParentsName = "";
			TreeNode parentNode = null;
			foundNode = null;
			foreach(TreeNode thisShop in this.Nodes)
			{
				if ((string)thisShop.Tag == _parentFileName ||
					(string)thisShop.Tag == _parentFileName+".xml" ||
					(string)thisShop.Tag == _parentFileName+".info")
				{
					foundNode = thisShop;
				}
				else if (foundNode == null)
				{
					searchNode(thisShop.Nodes, _parentFileName);
				}
			}
			if (parentNode == null)
			{
				parentNode = foundNode;
			}
			foreach(TreeNode thisNode in parentNode.Nodes)
			{
				if ((string)thisNode.Tag == _childFileName || 
					(string)thisNode.Tag == _childFileName+".xml")
				{
					parentNode.Nodes.Remove(thisNode);
					// Returning straight after Remove stops the foreach from continuing over a
					// collection it has just changed, which would throw.
					return;
				}
			}
		}
		
		internal void updateNode(string _parentFileName, string _childFileName, string _oldName, string _newName)
		{
			myParentsName = "";
			foundNode = null;
		}

		/// <summary>
		/// The node is removed through the root Nodes collection.
		/// </summary>
		internal void deleteCategoryNode(TreeNode _thisNode)
		{
			this.Nodes.Remove(_thisNode);
		}

		internal void addNewNode(string _fileName, TreeNode _newNode)
		{
			myParentsName = "";
		}
	}
}
