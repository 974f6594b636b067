/*
 * Stand-in for the FCKeditor script library that the product screens' long-description editor
 * (WinFckEditor.FckEditor) loads: a plain editable area whose HTML is read and written as a whole.
 */
function FCKeditor(elementId) {
    this.element = document.getElementById(elementId);
}

FCKeditor.prototype.GetXHTML = function () {
    return this.element.innerHTML;
};

FCKeditor.prototype.SetHTML = function (html) {
    this.element.innerHTML = html == null ? "" : html;
};
