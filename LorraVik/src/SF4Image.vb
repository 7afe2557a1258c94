Namespace ModuleFile
''' <summary>
''' Image indexes in the shop form's MainImageList that mark the group nodes of the shop tree:
''' fixed labels that hold other nodes and are never renamed. Shop items, categories, products
''' and info pages (2-5, 7-8, 19-22) and the shop's own node (11) are not among them.
''' </summary>
Public Enum SF4Image
    ''' <summary>"Shop Items", the node the categories hang under (shop-items.png).</summary>
    catrelated = 0
    ''' <summary>The selected image of "Shop Items", which holds the products through the categories.</summary>
    prorelated = 1
    ''' <summary>"Info Pages", the shop's own pages (info-pages.png).</summary>
    shoprelated = 9
    ''' <summary>"Layout Pages", the theme's page parts (nav-page-main.png).</summary>
    installrelated = 14
    ''' <summary>The fixed layout pages under it: Header, Footer, Left, Right, Search, Cart, Checkout (nav-pages.png).</summary>
    otherrelated = 15
End Enum
End Namespace
