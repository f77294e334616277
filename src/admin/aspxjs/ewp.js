// The site's script: the page and form objects and the list rows' handlers that the pages call.
function ew_Page(name) {
	this.Name = name;
}

function ew_Form(id) {
	this.ID = id;
}

// Goes to the list sorted by a column
function ew_Sort(e, url, type) {
	window.location = url;
}

// Row highlighting and selection, with the classes that the row's table names
function ew_RowClass(row, name) {
	return row.parentNode.parentNode.getAttribute(name);
}

function ew_MouseOver(e, row) {
	row.classList.add(ew_RowClass(row, "data-rowhighlightclass"));
}

function ew_MouseOut(e, row) {
	row.classList.remove(ew_RowClass(row, "data-rowhighlightclass"));
}

function ew_Click(e, row) {
	row.classList.toggle(ew_RowClass(row, "data-rowselectclass"));
}
