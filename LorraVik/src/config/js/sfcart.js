// Cart page settings (filled in by the publisher from the shop options) and the cart table.
// The publisher replaces every dollar sign in this file with the shop's currency symbol.
var CartSymbol = "$";
var EmptyCartPrompt = "#NOP.EMPTYCART#";
var DisplayNotice = #NOP.DISPLAYNOTICE#;
var DisplayShippingRow = #NOP.DISPLAYSHIPPINGROW#;
var DisplayTaxExempt = #NOP.DISPLAYTAXEXEMPT#;
var DisplayTaxRow = #NOP.DISPLAYTAXROW#;
var MinimumOrder = #NOP.MINIMUMORDER#;
var MinimumOrderPrompt = "#NOP.MINIMUMORDERPROMPT#";
var JumpToCart = #NOP.JUMPTOCART#;
var ReloadPage = #NOP.RELOADPAGE#;
var DecimalPoint = "#NOP.DECIMALPLACE#";
var AlertColour = "rgb(#NOP.ALERTRED#,#NOP.ALERTGREEN#,#NOP.ALERTBLUE#)";
var ErrorColour = "rgb(#NOP.ERRORRED#,#NOP.ERRORGREEN#,#NOP.ERRORBLUE#)";

function Money(n) {
	return CartSymbol + n.toFixed(2).replace(".", DecimalPoint);
}

function CartTotals() {
	var items = ReadCart(), t = { lines: [], subtotal: 0, tax: 0, shipping: 0 };
	for (var i = 0; i < items.length; i++) {
		var f = FindProduct(items[i].page);
		if (f == null) continue;
		var price = parseFloat(f[4]) || 0, amount = price * items[i].qty;
		t.lines.push({ name: f[0], page: f[1], qty: items[i].qty, price: price, amount: amount });
		t.subtotal += amount;
		t.tax += amount * (parseFloat(f[6]) || 0) / 100;
		t.shipping += (parseFloat(f[5]) || 0) * items[i].qty;
	}
	return t;
}

// Writes the cart as a table into the element with the given id; editable adds remove links.
function ShowCart(elementId, editable) {
	var el = document.getElementById(elementId), t = CartTotals();
	if (t.lines.length == 0) { el.innerHTML = "<p>" + (EmptyCartPrompt || LangEmptyCart) + "</p>"; return; }
	var h = "<table class=\"cart\"><tr><th>" + LangProduct + "</th><th>" + LangQuantity + "</th><th>" + LangPrice + "</th><th>" + LangAmount + "</th>" + (editable ? "<th></th>" : "") + "</tr>";
	for (var i = 0; i < t.lines.length; i++) {
		var l = t.lines[i];
		h += "<tr><td><a href=\"" + l.page + "\">" + l.name + "</a></td><td>" + l.qty + "</td><td>" + Money(l.price) + "</td><td>" + Money(l.amount) + "</td>";
		if (editable) h += "<td><a href=\"#\" onclick=\"return RemoveFromCart('" + l.page + "')\">" + LangRemove + "</a></td>";
		h += "</tr>";
	}
	var cols = editable ? 4 : 3;
	h += "<tr><td colspan=\"" + cols + "\">" + LangSubtotal + "</td><td>" + Money(t.subtotal) + "</td></tr>";
	if (DisplayTaxRow) h += "<tr><td colspan=\"" + cols + "\">" + LangTax + "</td><td>" + Money(t.tax) + "</td></tr>";
	if (DisplayShippingRow) h += "<tr><td colspan=\"" + cols + "\">" + LangShipping + "</td><td>" + Money(t.shipping) + "</td></tr>";
	h += "<tr><td colspan=\"" + cols + "\"><b>" + LangTotal + "</b></td><td><b>" + Money(t.subtotal + t.tax + t.shipping) + "</b></td></tr></table>";
	if (t.subtotal < MinimumOrder) h += "<p style=\"color:" + ErrorColour + "\">" + MinimumOrderPrompt + " " + Money(MinimumOrder) + "</p>";
	el.innerHTML = h;
}

// Puts the cart lines into the order form's hidden "order" field before it is sent.
function FillOrder(form) {
	var t = CartTotals(), lines = [];
	if (t.lines.length == 0 || t.subtotal < MinimumOrder) { alert(MinimumOrderPrompt || LangEmptyCart); return false; }
	for (var i = 0; i < t.lines.length; i++) lines.push(t.lines[i].qty + " x " + t.lines[i].name + " = " + Money(t.lines[i].amount));
	form.order.value = lines.join("\n") + "\n" + LangTotal + " " + Money(t.subtotal + t.tax + t.shipping);
	return true;
}
