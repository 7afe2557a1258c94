// Cart and product lookup for the published shop pages.
// products.js holds the products: s[i] = "name^page^summary^keywords^price^shipping^tax^page^weight^id".
// The cart is kept in the "cart" cookie as "page~quantity|page~quantity".

function FindProduct(key) {
	if (typeof s == "undefined") return null;
	for (var i = 0; i < s.length; i++) {
		var f = s[i].split("^");
		if (f[1] == key || f[9] == String(key).toUpperCase()) return f;
	}
	return null;
}

function ThisPage() {
	var p = location.pathname;
	return p.substring(p.lastIndexOf("/") + 1);
}

function ReadCart() {
	var items = [];
	var parts = document.cookie.split("; ");
	for (var i = 0; i < parts.length; i++) {
		if (parts[i].indexOf("cart=") != 0) continue;
		var entries = unescape(parts[i].substring(5)).split("|");
		for (var j = 0; j < entries.length; j++) {
			var e = entries[j].split("~");
			if (e.length == 2 && parseInt(e[1], 10) > 0) items.push({ page: e[0], qty: parseInt(e[1], 10) });
		}
	}
	return items;
}

function WriteCart(items) {
	var entries = [];
	for (var i = 0; i < items.length; i++) entries.push(items[i].page + "~" + items[i].qty);
	document.cookie = "cart=" + escape(entries.join("|")) + "; path=/";
}

function AddToCart(key, qty) {
	var f = FindProduct(key);
	if (f == null) return false;
	qty = parseInt(qty || 1, 10);
	var items = ReadCart(), found = false;
	for (var i = 0; i < items.length; i++) {
		if (items[i].page == f[1]) { items[i].qty += qty; found = true; }
	}
	if (!found) items.push({ page: f[1], qty: qty });
	WriteCart(items);
	if (typeof DisplayNotice != "undefined" && DisplayNotice) alert(f[0] + " " + LangAdded);
	if (typeof JumpToCart != "undefined" && JumpToCart) location.href = "cart.htm";
	else if (typeof ReloadPage != "undefined" && ReloadPage) location.reload();
	return false;
}

function RemoveFromCart(page) {
	var items = ReadCart(), kept = [];
	for (var i = 0; i < items.length; i++) if (items[i].page != page) kept.push(items[i]);
	WriteCart(kept);
	location.reload();
	return false;
}
