@echo Hello from Example App.
@pause
