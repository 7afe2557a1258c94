// Product search over products.js (s[]): every word must appear in the name, summary or keywords.
function SearchProducts(query, elementId) {
	var words = query.toLowerCase().split(" "), found = [];
	for (var i = 0; i < s.length; i++) {
		var f = s[i].split("^"), text = (f[0] + " " + f[2] + " " + f[3]).toLowerCase(), all = true;
		for (var w = 0; w < words.length; w++) if (words[w] != "" && text.indexOf(words[w]) < 0) all = false;
		if (all) found.push("<li><a href=\"" + f[1] + "\">" + f[0] + "</a> " + f[2] + "</li>");
	}
	document.getElementById(elementId).innerHTML = found.length ? "<ul>" + found.join("") + "</ul>" : "<p>" + LangNoResults + "</p>";
}

// Runs the search for the page's ?q= parameter, if there is one.
function SearchFromUrl(elementId, inputId) {
	var m = location.search.match(/[?&]q=([^&]*)/);
	if (!m) return;
	var q = decodeURIComponent(m[1].replace(/\+/g, " "));
	document.getElementById(inputId).value = q;
	SearchProducts(q, elementId);
}
