// English texts of the shop pages' scripts.
var LangAdded = "has been added to your cart.";
var LangEmptyCart = "Your cart is empty.";
var LangProduct = "Product";
var LangQuantity = "Quantity";
var LangPrice = "Price";
var LangAmount = "Amount";
var LangRemove = "Remove";
var LangSubtotal = "Subtotal";
var LangTax = "Tax";
var LangShipping = "Shipping";
var LangTotal = "Total";
var LangNoResults = "No products match your search.";
