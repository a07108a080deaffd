// The client script: drag and drop.
